' Hosts the editor for one info page. LoadInfo fills the meta text boxes and hands the page HTML,
' wrapped according to the page name, to WebControl1. Keystrokes and the ribbon button call Edit,
' which moves the panel from view to editing once loading is finished and the PreEdit handler
' allows it. Status drives the Save and Cancel buttons, and saving writes the committed editor
' HTML and meta fields back to Info. Cancel and ForceSaveInfo both go through AskSave, which
' prompts only when Status is not 0 and can close the panel.
Imports DevComponents.DotNetBar
Imports LorraVik.Classes

Public Class InfoPanel

    Public PanelType As String = "PRODUCT"

    ''' <summary>
    ''' Must be set before LoadInfo, SetHtml, SaveInfo, AskSave or CloseForm run, since each of them
    ''' reads from it.
    ''' </summary>
    Public Info As InfoData = Nothing
    Public CurrentControl As Object = Nothing

    ''' <summary>
    ''' 0 is view, 1 is adding and 2 is editing. It is written only through SetStatus.
    ''' </summary>
    Private Status As Integer = 0

    Private _DockContainer As DockContainerItem

    Private CurrentOption As Integer = 1

    ''' <summary>
    ''' Stays False while LoadInfo fills the fields, so Edit calls fired by those updates do
    ''' nothing.
    ''' </summary>
    Private InfoLoadComplete As Boolean = False
    'Search swapped Control
    Private SwappingInfo As Boolean = False
    Private SwappingCustom As Boolean = False

    Private isCtrlPressed As Boolean = False
    Private isSourceCatList As Boolean = False
    Private isDestCatList As Boolean = False

    Public Event HTMLControlChanged(ByVal sender As Object)
    Public Event HTMLControlKeyPress(ByVal sender As Object, ByVal e As KeyEventArgs, ByVal _tagname As String)

    Public Sub ShowSave(ByVal _show As Boolean)
        WebControl1.ShowSave(_show)
    End Sub

    Public ReadOnly Property DockContainer() As DockContainerItem
        Get
            Return _DockContainer
        End Get
    End Property

    Public Sub SetContainer(ByRef _Container As DockContainerItem)
        _DockContainer = _Container
    End Sub

    Public Event Save(ByRef llok As Boolean)
    Public Event PreSave(ByRef llok As Boolean)
    Public Event PostSave()
    Public Event PreEdit(ByRef llok As Boolean)
    Public Event PostEdit()
    Public Event PreCloseForm(ByRef llok As Boolean)

    ''' <summary>
    ''' An unknown value such as 3 is still stored but leaves the label and buttons as they were.
    ''' GetStatus then returns 3, so AskSave will prompt.
    ''' </summary>
    Public Sub SetStatus(ByVal _status As Integer)
        Status = _status
        Select Case _status
            Case 0
                'Normal
                lblStatus.Text = "View..."
                ButtonSave.Enabled = False
                ButtonCancel.Text = "&Close"
                ButtonCancel.Refresh()
            Case 1
                'Adding
                lblStatus.Text = "Adding..."
                ButtonSave.Enabled = True
                ButtonCancel.Text = "&Cancel"
                ButtonCancel.Refresh()
            Case 2
                'Editing
                lblStatus.Text = "Editing..."
                ButtonSave.Enabled = True
                ButtonCancel.Text = "&Cancel"
                ButtonCancel.Refresh()
        End Select
    End Sub

    Public Function GetStatus() As Integer
        Return Status
    End Function

    ''' <summary>
    ''' Works only from view (0) and only after both load flags are True. A PreEdit handler can set
    ''' the flag False to keep the panel in view. It runs on every key-up, so calls after the first
    ''' change nothing.
    ''' </summary>
    Public Sub Edit()
        If LoadingComplete Then
            If InfoLoadComplete Then
                Dim _proceed As Boolean = True
                If GetStatus() = 0 Then
                    If _proceed Then RaiseEvent PreEdit(_proceed)
                    If _proceed Then
                        SetStatus(2)
                        RaiseEvent PostEdit()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears both load flags first, so edits triggered while the text boxes and editor are filled
    ''' are ignored.
    ''' </summary>
    Friend Sub LoadInfo()

        LoadingComplete = False
        InfoLoadComplete = False

        text_metadescription.Text = Info.GetMetadescription
        text_metatitle.Text = Info.GetMetaTitle
        textKeywords.Text = Info.GetMetaKeywords

        SetHtml(Info.GetHtml)

        InfoLoadComplete = True

        ' The designer's HTML reaches the text box, whose Edit goes to the selected tab; that is
        ' still the editor open before this one, so loading is complete only afterwards.
        WebControl1.ButtonHTML_Click(Nothing, Nothing)
        LoadingComplete = True
        ' Moves a freshly loaded page straight into editing (status 2) unless PreEdit vetoes. Save
        ' is then enabled, and Cancel will ask before closing.
        Edit()
    End Sub

    ''' <summary>
    ''' The HTML comes straight from the editor, so callers commit pending text first.
    ''' ButtonSave_Click and AskSave both call UpdateHtml before this runs.
    ''' </summary>
    Private Sub SaveInfo()

        Dim ht As String
        Dim html As String = ""

        ht = WebControl1.GetHtml

        Select Case Info.GetName
            Case "index.info"
                html = ht
            Case "search.info"
                html = ht
            Case "_cart.info"
                html = ht
            Case "checkout.info"
                html = ht
            Case "header.info"
                html = ht
            Case "footer.info"
                html = ht
            Case "right.info"
                html = ht
            Case "left.info"
                html = ht
            Case Else
                html = ht
        End Select

        Info.SetHtml(html)

        Info.SetMetadescription(text_metadescription.Text)
        Info.SetMetaKeywords(textKeywords.Text)
        Info.SetMetaTitle(text_metatitle.Text)

        Info.Save()
        ' After Info.Save, the page's tree node is brought into view and the panel returns to view
        ' status.
        Shopform.EnsureNodeIsVisible(Info.GetNode)

        SetStatus(0)
    End Sub

    ''' <summary>
    ''' The wrapper is picked by exact page name. For example, "header.info" uses WrapHeader and an
    ''' unmatched name such as "about.info" uses WrapInfo. It is passed with ThemeCSS to the editor.
    ''' </summary>
    Public Sub SetHtml(ByVal _html As String)
        Dim tx As String = ""

        Select Case Info.GetName
            Case "index.info"
                tx = WrapIndex()
            Case "search.info"
                tx = WrapSearch()
            Case "_cart.info"
                tx = WrapCart()
            Case "checkout.info"
                tx = WrapCheckout()
            Case "header.info"
                tx = WrapHeader()
            Case "footer.info"
                tx = WrapFooter()
            Case "right.info"
                tx = WrapRight()
            Case "left.info"
                tx = WrapLeft()
            Case Else
                tx = WrapInfo()
        End Select
        WebControl1.Loadsf4(_html, tx, ThemeCSS)

    End Sub


    ''' <summary>
    ''' Text is committed before Save is raised. A handler that sets the flag False stops the write,
    ''' and the status stays as it was.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        UpdateHtml()
        Dim _proceed As Boolean = True
        RaiseEvent Save(_proceed)
        If _proceed Then SaveInfo()
    End Sub

    ''' <summary>
    ''' Returns False only when the user picks Cancel in the prompt; otherwise it returns True.
    ''' </summary>
    Public Function ForceSaveInfo(ByVal _closetabs As Boolean) As Boolean
        Return AskSave(_closetabs)
    End Function

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        AskSave(True)
    End Sub

    Private Sub UpdateHtml()
        WebControl1.CommitText()
    End Sub

    Public Function AskSave(ByVal _closetabs As Boolean) As Boolean

        ' True is the default result. Only the Cancel branch replaces it.
        AskSave = True

        UpdateHtml()

        Select Case GetStatus()
            Case 0
                'No Changes
                If _closetabs Then CloseForm()
            Case Else
                ' Yes saves then optionally closes. No resets to view without reloading the
                ' editor, then optionally closes. Cancel leaves the panel open with its status
                ' unchanged.
                Select Case SFASK.AskQuestion("Save Info Page " & Info.GetName & " ?", "Save ?", MessageBoxButtons.YesNoCancel)
                    Case Windows.Forms.DialogResult.Yes
                        SaveInfo()
                        If _closetabs Then CloseForm()
                    Case Windows.Forms.DialogResult.No
                        SetStatus(0)
                        If _closetabs Then CloseForm()
                    Case Windows.Forms.DialogResult.Cancel
                        'Cancel
                        Return False
                End Select
        End Select
    End Function

    ''' <summary>
    ''' The editor is tidied before the panel, keyed by Info's file name, is destroyed. The add
    ''' buttons are then refreshed.
    ''' </summary>
    Private Sub CloseForm()
        WebControl1.tidy()
        GoInfo.DestroyPanel(Info.GetFileName(True))
        Shopform.RefreshAddButtons()
    End Sub

    ''' <summary>
    ''' Forwards the key with the panel's Tag as the name, then tries to enter editing.
    ''' </summary>
    Private Sub InfoPanel_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        RaiseEvent HTMLControlKeyPress(sender, e, Me.Tag)
        Edit()
    End Sub

    Private Sub InfoPanel_PostSave() Handles Me.PostSave

    End Sub

    Private Sub InfoPanel_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim w As Integer
        Dim h As Integer

        ' Keeps a 6-pixel left margin and 57 pixels of height outside the editor, with a minimum
        ' of 677x470. For example, a 1000x700 panel gives 994x643, while a 600x400 panel gives
        ' 594x343, which is clamped to 677x470.
        w = Me.Width - 6
        If w < 677 Then w = 677

        h = Me.Height - 57
        If h < 470 Then h = 470
        WebControl1.Bounds = New Rectangle(6, 0, w, h)
    End Sub

    Private Sub RibbonHtml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonHtml.Click
        Edit()
    End Sub

    Private Sub WebControl1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles WebControl1.KeyPress
        ' Passes Nothing for the key arguments, so HTMLControlKeyPress handlers must accept a null
        ' e. Editing starts on key-up, not here.
        RaiseEvent HTMLControlKeyPress(sender, Nothing, Me.Tag)
    End Sub

    Private Sub WebControl1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WebControl1.KeyUp
        RaiseEvent HTMLControlKeyPress(sender, e, Me.Tag)
        Edit()
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Tags every control in the tree with the same name. A failure on one top-level control is
    ''' swallowed, so the others are still visited.
    ''' </summary>
    Public Sub SetAllTags(ByVal name As String)

        For Each c As Object In Me.Controls
            Try
                SetTag(c, name)
            Catch ex As Exception

            End Try
        Next

        Try
            WebControl1.SetTag(name)
        Catch ex As Exception

        End Try

        ' The two ribbon items get the same text call directly, outside the Controls walk.
        Sf4Reflection.SetText(RibbonHtml, "Text", "Fred", "Info")
        Sf4Reflection.SetText(RibbonMetaData, "Text", "Fred", "Info")

    End Sub

    ''' <summary>
    ''' Sets Tag and Controls late-bound. An object without them throws into the empty Catch, which
    ''' also stops the walk of its remaining children.
    ''' </summary>
    Private Sub SetTag(ByRef obj As Object, ByVal name As String)
        Try
            obj.tag = name
            Sf4Reflection.SetText(obj, "Text", "Fred", "Info")
            For Each c As Object In obj.controls
                SetTag(c, name)
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' This checkbox sits at x -129, outside the visible area. Focusing it runs the same update as
    ''' UpdateHtml.
    ''' </summary>
    Private Sub SF4_CheckBox_Focus_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SF4_CheckBox_Focus.GotFocus
        WebControl1.CommitText()
    End Sub
End Class
