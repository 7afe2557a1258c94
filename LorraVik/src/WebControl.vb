' A user control that keeps a block of HTML and shows it in HTMLTextBox with line feeds turned
' into CrLf. The HTML can change in three ways: typing in the text box (committed when it loses
' focus), importing a file, or the modal WebDesign dialog, which gets the same HTML, wrapper class
' and CSS. Edit, DoValidate and the GotFocus handler all act on either the panel that
' GoApplication.GetCurrentPanel finds by Me.Tag or GoApplication.Baseform, as OnPanel chooses.
' SetTag should therefore run before any of them.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports LorraVik.Classes
Imports LorraVik.Controls

Public Class WebControl
    Inherits System.Windows.Forms.UserControl
    Private workingDirectory As String = String.Empty
    Public info As InfoData = Nothing
    ''' <summary>
    ''' SetDirty keeps this flag and IAmValidated opposite. Other controls read it late-bound as
    ''' CurrentControl.isdirty in the GotFocus logic.
    ''' </summary>
    Public isDirty As Boolean = False
    Public IAmValidated As Boolean = False
    Public LanguageNode As String = ""
    Dim _useframework As Boolean = True
    ''' <summary>
    ''' Chooses where Edit, DoValidate and _GotFocus send their calls: to the panel looked up by Tag
    ''' when True, or to GoApplication.Baseform when False.
    ''' </summary>
    Dim _onPanel As Boolean = True
    Dim _isloading As Boolean = True
    ''' <summary>
    ''' WrapperClass and CSSFile are set only by Loadsf4 and are used only to pass on to the
    ''' WebDesign dialog.
    ''' </summary>
    Dim WrapperClass As String = ""
    ''' <summary>
    ''' Backing store for Innerhtml, which is the text callers read back; the text box shows the
    ''' CrLf-formatted copy.
    ''' </summary>
    Dim HTML_RW As String = ""
    Dim CSSFile As String = ""

    ''' <summary>
    ''' IsValid is ByRef and DoValidate passes the IAmValidated field, so a handler that sets it to
    ''' False changes what DoValidate returns.
    ''' </summary>
    Public Event ISValid(ByRef sender As WebControl, ByRef IsValid As Boolean, ByVal FromForm As Boolean)

    <DefaultValue(True)> Property OnPanel() As Boolean
        Get
            Return _onPanel
        End Get
        Set(ByVal value As Boolean)
            _onPanel = value
        End Set
    End Property

    <DefaultValue(True)> Property UseFrameWork() As Boolean
        Get
            Return _useframework
        End Get
        Set(ByVal value As Boolean)
            _useframework = value
        End Set
    End Property

    Public Property Innerhtml() As String
        Get
            Return HTML_RW
        End Get
        Set(ByVal value As String)
            HTML_RW = value
            ' After a commit from LostFocus, the stored value is the text box's already formatted
            ' text.
            Me.HTMLTextBox.Text = FormatText(value)
            HTMLTextBox.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Replaces all LineFeed with CrLf.
    ''' </summary>
    ''' <param name="_html">Html to replace</param>
    ''' <returns>Formated html</returns>
    ''' <remarks>Replaces all LineFeed with CrLf.</remarks>
    Public Function FormatText(ByRef _html As String) As String
        ' For example, "a" & vbLf & "b" becomes "a" & vbCrLf & "b". A Nothing argument throws
        ' here.
        Return _html.Replace(vbLf, vbCrLf)
    End Function

    ''' <summary>
    ''' Return current html.
    ''' </summary>
    ''' <returns>string</returns>
    ''' <remarks>Return current html.</remarks>
    Public Function GetHtml() As String
        Return Innerhtml
    End Function

    ''' <summary>
    ''' Set html to editor.
    ''' </summary>
    ''' <param name="_html"></param>
    ''' <remarks>Set html to editor.</remarks>
    Public Sub SetHtml(ByVal _html As String)
        Innerhtml = _html
    End Sub
    ''' <summary>
    ''' Only stores the values and sets the text; it does not call Edit, so the control is not
    ''' marked dirty.
    ''' </summary>
    Public Sub Loadsf4(ByVal _htmlString As String, ByVal WrapCategory As String, ByVal ThemeCSS As String)
        WrapperClass = WrapCategory
        CSSFile = ThemeCSS
        Innerhtml = _htmlString
    End Sub

    ''' <summary>
    ''' Only False does anything: it calls edit on the panel found by Tag, and any error is
    ''' swallowed. True has no effect.
    ''' </summary>
    Public Sub ShowSave(ByVal _show As Boolean)
        If _show = False Then
            Try
                Dim currentPanel As Object = GoApplication.GetCurrentPanel(Me.Tag)
                If currentPanel IsNot Nothing Then
                    currentPanel.edit()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub CloseForm()
        Try
            ' Tries a direct lookup of the file-name item in "Bar2". If that throws, the fallback
            ' below scans every bar.
            GoApplication.DotNetBar.Bars.Item("Bar2").Items(info.GetFileName()).Visible = False
        Catch ex As Exception
            Try
                ' A match is a bar whose own name equals the file name. The inner loop only
                ' repeats that check for each item the bar holds.
                For Each BarItem In GoApplication.DotNetBar.Bars
                    For Each MyButton In BarItem.items
                        If BarItem.name = info.GetFileName Then
                            BarItem.visible = False
                            'removing connection information
                            'there is the possibility reopen a form without the buttons
                            GoInfo.DestroyConnection(info.GetFileName(True))
                            BarItem.dispose()
                            ' Leaves both loops right after the bar is disposed, so the
                            ' enumeration does not go on over a changed collection.
                            Exit Try
                        End If
                    Next
                Next
            Catch ex2 As Exception

            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Sets dirtiness.
    ''' </summary>
    ''' <param name="_dirty"></param>
    ''' <remarks>Sets dirtiness.</remarks>
    Private Sub SetDirty(ByRef _dirty As Boolean)
        isDirty = _dirty
        IAmValidated = Not _dirty
    End Sub

    ''' <summary>
    ''' Do some validations. 
    ''' Dirty do again validation (rollback)
    ''' FromForm previent childForm to throw event
    ''' </summary>
    ''' <param name="bySave"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function DoValidate(ByVal bySave As Boolean) As Boolean
        ' Only a dirty control, or a save, runs validation and raises ISValid; otherwise
        ' IAmValidated keeps its last value.
        If isDirty Or bySave Then
            ' Do your own validations here
            ' And add the mandatory event 
            ' by the standar control :-)
            IAmValidated = True
            RaiseEvent ISValid(Me, IAmValidated, False)
        End If
        ' A valid result clears the dirty flag, while an invalid one leaves the control dirty.
        SetDirty(Not IAmValidated)
        ' When invalid, the error tooltip is enabled and shown on this control while the normal
        ' tooltip is hidden and disabled. When valid, the opposite happens.
        If _onPanel = True Then
            Dim currentPanel As Object = GoApplication.GetCurrentPanel(Me.Tag)
            If Not IAmValidated Then
                currentPanel.SF4ErrorMessage.Enabled = True
                currentPanel.SF4Tooltip.HideTooltip()
                currentPanel.SF4Tooltip.Enabled = False
                currentPanel.SF4ErrorMessage.ShowTooltip(Me)
            Else
                currentPanel.SF4ErrorMessage.HideTooltip()
                currentPanel.SF4ErrorMessage.Enabled = False
                currentPanel.SF4Tooltip.Enabled = True
            End If
        Else
            If Not IAmValidated Then
                GoApplication.Baseform.SF4ErrorMessage.Enabled = True
                GoApplication.Baseform.SF4Tooltip.HideTooltip()
                GoApplication.Baseform.SF4Tooltip.Enabled = False
                GoApplication.Baseform.SF4ErrorMessage.ShowTooltip(Me)
            Else
                GoApplication.Baseform.SF4ErrorMessage.HideTooltip()
                GoApplication.Baseform.SF4ErrorMessage.Enabled = False
                GoApplication.Baseform.SF4Tooltip.Enabled = True
            End If

        End If

        Return IAmValidated
    End Function

    ''' <summary>
    ''' Goto focus when receive focus. Do some validations.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Friend Sub _GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Before this control becomes CurrentControl, a dirty previous control is validated. If it
        ' fails, focus goes back to it and CurrentControl stays unchanged. Errors are swallowed.
        Try
            If Me._onPanel = True Then
                Dim currentPanel As Object = GoApplication.GetCurrentPanel(Me.Tag)
                If currentPanel.CurrentControl IsNot Nothing Then
                    If currentPanel.CurrentControl.isdirty Then
                        If Not currentPanel.CurrentControl.DoValidate(False) Then
                            currentPanel.CurrentControl.focus()
                        Else
                            currentPanel.CurrentControl = Me
                        End If
                    Else
                        currentPanel.CurrentControl = Me
                    End If
                Else
                    currentPanel.CurrentControl = Me
                End If

            Else
                If GoApplication.Baseform.CurrentControl IsNot Nothing Then
                    If GoApplication.Baseform.CurrentControl.isdirty Then
                        If Not GoApplication.Baseform.CurrentControl.DoValidate(False) Then
                            GoApplication.Baseform.CurrentControl.focus()
                        Else
                            GoApplication.Baseform.CurrentControl = Me
                        End If
                    Else
                        GoApplication.Baseform.CurrentControl = Me
                    End If
                Else
                    GoApplication.Baseform.CurrentControl = Me
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Set data to html editor
    ''' </summary>
    ''' <param name="_tag">Data to set</param>
    ''' <remarks>Set data to html editor</remarks>
    Public Sub SetTag(ByVal _tag As String)
        ' The Tag is the key that GetCurrentPanel uses, so it is set on the control and on its
        ' text box alike.
        Me.HTMLTextBox.Tag = _tag
        Me.Tag = _tag
    End Sub
    Public Sub tidy()

    End Sub
    ''' <summary>
    ''' Marks the control dirty, then tells the panel or the base form. If no panel is found for the
    ''' Tag, nothing is marked.
    ''' </summary>
    Private Sub Edit()
        Try
            If _onPanel = True Then
                Dim currentPanel As Object = GoApplication.GetCurrentPanel(Me.Tag)
                If currentPanel IsNot Nothing Then
                    SetDirty(True)
                    currentPanel.edit()
                End If
            Else
                SetDirty(True)
                GoApplication.Baseform.Edit()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        _isloading = False


    End Sub
    ''' <summary>
    ''' Edit when preview key down.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SF4WebClass1_SF4PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Edit()
    End Sub
    ''' <summary>
    ''' Show Visual Designer. Returns if DialogResult is ok.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub ButtonHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHTML.Click
        ' The designer gets the same Tag, HTML, wrapper class and CSS. Only OK copies its HTML
        ' back, and Edit is not called on this path.
        Dim Design As New WebDesign
        Design.SetTag(Me.Tag)
        Design.Loadsf4(Me.Innerhtml, WrapperClass, CSSFile)
        Dim result As DialogResult = Design.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
            Me.Innerhtml = Design.GetHTML
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        Design.Dispose()
        Design = Nothing

    End Sub

    Private Sub WebControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Redraws from the stored HTML. Text typed in the box but not yet committed by LostFocus
        ' is replaced.
        Me.HTMLTextBox.Text = FormatText(Me.Innerhtml)
        Me.HTMLTextBox.Refresh()
    End Sub

    Private Sub HTMLTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles HTMLTextBox.GotFocus
        Me.HTMLTextBox.Text = FormatText(Me.Innerhtml)
        Me.HTMLTextBox.Refresh()
    End Sub

    Private Sub HTMLTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles HTMLTextBox.LostFocus
        ' This is the only place typed text is committed into Innerhtml. It does not mark the
        ' control dirty.
        Me.Innerhtml = sender.text
    End Sub
    Public Sub CommitText()
        ' Moving focus to the checkbox makes HTMLTextBox raise LostFocus, which commits any
        ' pending text.
        SF4_CheckBox_Focus.Focus()
    End Sub

    Private Sub WebControl_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Me.HTMLTextBox.Text = FormatText(Me.Innerhtml)
        Me.HTMLTextBox.Refresh()
    End Sub

    ''' <summary>
    ''' Opens a file dialog and loads Innerhtml with file contents.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Opens a file dialog and loads Innerhtml with file contents.</remarks>
    Private Sub ButtonImportItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImportItem.Click
        ' Commits pending typing first, so the import does not race with a later LostFocus.
        Me.SF4_CheckBox_Focus.Focus()
        ' The first filter, "All Files", is the one selected when the dialog opens.
        OFDImport.Filter = "All Files|*.*|Internet Files|*.htm; *.html"
        If OFDImport.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim SR As New IO.StreamReader(OFDImport.FileName)
            Innerhtml = SR.ReadToEnd
            SR.Close()
            ' Unlike the designer path, an import marks the control dirty through Edit.
            Edit()
        End If
    End Sub
End Class
