' A ribbon base form that tracks a view, add or edit status and runs document commands by raising
' chains of Pre, main and Post events. Each event passes a ByRef Boolean that a handler can clear
' to stop the later steps. Ribbon buttons call the command methods, and the status, shown in a
' label through reflection, decides whether Edit, Insert and CloseForm proceed; SaveForm returns
' it to viewing. Other handlers walk the shop item tree to re-check XML files and rewrite category
' parent links, or collect the tree's tagged files into .SF4 zip archives for backup or
' publishing, with progress shown on the ribbon. The constructor registers the form as
' GoApplication.Baseform.
Imports System.IO
Imports System.IO.Compression
Imports System.ComponentModel
Imports DevComponents.DotNetBar.Ribbon
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports LorraVik.Classes
Imports LorraVik.Dialogs
Imports System.Threading
Imports LorraVik.Language
Imports PelradexLibrary

Public Class SF4BaseForm
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Delegate Sub SetTextCallback(ByRef Control As Object, ByVal name As String, ByVal Value As Object)
    ''' <summary>
    ''' The one control whose error tooltip SF4ErrorMessage may show; BeforeTooltipDisplay cancels
    ''' the tooltip for any other source.
    ''' </summary>
    Public CurrentControl As Object

    ''' <summary>
    ''' 0 means viewing, 1 adding and 2 editing; it is changed through SetStatus so that the status
    ''' label stays in step.
    ''' </summary>
    Private Status As Integer = 0

    Friend Shared languageClass As Language.Language

    Friend labelcontrols() As SF4_Label
    Friend buttoncontrols() As SF4_Button

    ' COMMANDS
    Public Event Save(ByRef llok As Boolean)
    ''' <summary>
    ''' Every llok parameter reaches the handlers as True, and a handler sets it False to veto.
    ''' Because it is ByRef, the value left after all handlers have run is what the calling command
    ''' method checks before its next step.
    ''' </summary>
    Public Event PreSave(ByRef llok As Boolean)
    Public Event PostSave()

    Public Event PreEdit(ByRef llok As Boolean)
    Public Event PostEdit()

    Public Event Add(ByRef llok As Boolean)
    Public Event PreAdd(ByRef llok As Boolean)
    Public Event PostAdd()

    Public Event OpenDocument(ByRef llok As Boolean)
    Public Event PreOpenDocument(ByRef llok As Boolean)
    Public Event PostOpenDocument()

    Public Event CloseDocument(ByRef llok As Boolean)
    Public Event PreCloseDocument(ByRef llok As Boolean)
    Public Event PostCloseDocument()

    Public Event PrintDocument(ByRef llok As Boolean)
    Public Event PrePrintDocument(ByRef llok As Boolean)
    Public Event PostPrintDocument()

    Public Event OptionsForm(ByRef llok As Boolean)
    Public Event PreOptionsForm(ByRef llok As Boolean)
    Public Event PostOptionsForm()

    Public Event PreCloseForm(ByRef llok As Boolean)
    ''' <summary>
    ''' Sends the clicked button as sender, so the handler can tell which of the four previous-item
    ''' buttons was used.
    ''' </summary>
    Public Event LoadPrevious(ByRef sender As Object)

    Public Event OpenOptions()
    Public Event OpenHelper(ByVal fromstart As Boolean)

    ''' <summary>
    ''' Any value is stored, but only 0, 1 and 2 change the label text; any other value leaves the
    ''' old text showing.
    ''' </summary>
    Public Sub SetStatus(ByVal _status As Integer)
        Status = _status
        Select Case _status
            Case 0
                ThreadSet(LblStatus, "Text", "View...")
            Case 1
                ThreadSet(LblStatus, "Text", "Adding...")
            Case 2
                ThreadSet(LblStatus, "Text", "Editing...")
        End Select
    End Sub
    Private Function GetStatus() As Integer
        Return Status
    End Function
    Private Sub BDO_ErrorMessage_BeforeTooltipDisplay(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTooltipEventArgs) Handles SF4ErrorMessage.BeforeTooltipDisplay
        If e.Source Is CurrentControl Then
        Else
            e.Cancel = True     ' Prevent the tooltip from being displayed
        End If
    End Sub
    Public Function IsAdding() As Boolean
        Return (GetStatus() = 1)
    End Function
    Public Function IsEditing() As Boolean
        Return (GetStatus() = 2)
    End Function
    Public Function IsViewing() As Boolean
        Return (GetStatus() = 0)
    End Function


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        GoApplication.Baseform = Me

    End Sub
    ''' <summary>
    ''' Runs only after GoApplication.LoadingComplete and only while viewing; when adding or editing
    ''' nothing happens. There is no main Edit event: once PreEdit leaves llok True, the status
    ''' becomes 2 and PostEdit follows.
    ''' </summary>
    Public Sub Edit()
        If GoApplication.LoadingComplete Then
            Dim llok As Boolean = True

            If GetStatus() = 0 Then
                If llok Then RaiseEvent PreEdit(llok)
                If llok Then
                    ' do the edit
                    SetStatus(2)
                    RaiseEvent PostEdit()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike Edit, this does not wait for LoadingComplete. PreAdd and then Add may each veto, and
    ''' the status becomes 1 only if both leave llok True.
    ''' </summary>
    Public Sub Insert()
        Dim llok As Boolean = True

        If GetStatus() = 0 Then
            If llok Then RaiseEvent PreAdd(llok)
            If llok Then RaiseEvent Add(llok)

            If llok Then
                SetStatus(1)
                RaiseEvent PostAdd()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Each top-level control is asked to validate through a late-bound dovalidate(True) call.
    ''' Controls without that method throw, and the empty Catch skips them. The first control that
    ''' returns False gets focus and ends the loop, and llok False then skips every save event, so
    ''' the status stays as it was.
    ''' </summary>
    Public Sub SaveForm()
        Dim llok As Boolean = True

        For Each c As Object In Me.Controls()
            Try
                llok = c.dovalidate(True)
                If llok = False Then
                    c.focus()
                    Exit For
                End If
            Catch ex As Exception

            End Try
        Next

        ' PreSave can veto before Save runs, and Save can veto the status change; the form goes
        ' back to viewing only when both leave llok True.
        If llok Then RaiseEvent PreSave(llok)
        If llok Then RaiseEvent Save(llok)
        If llok Then
            ' Save Status
            SetStatus(0)
            RaiseEvent PostSave()
        End If

    End Sub
    ''' <summary>
    ''' The same veto chain is used by PrintDoc, CloseDoc and ShowOptions: none of them checks the
    ''' status or changes it.
    ''' </summary>
    Public Sub OpenDoc()
        Dim llok As Boolean = True

        If llok Then RaiseEvent PreOpenDocument(llok)
        If llok Then RaiseEvent OpenDocument(llok)
        If llok Then
            RaiseEvent PostOpenDocument()
        End If

    End Sub
    ''' <summary>
    ''' Passes False for fromstart; the New ribbon button calls this method.
    ''' </summary>
    Public Sub OpenHelp()

        RaiseEvent OpenHelper(False)
    End Sub
    Public Sub PrintDoc()
        Dim llok As Boolean = True

        If llok Then RaiseEvent PrePrintDocument(llok)
        If llok Then RaiseEvent PrintDocument(llok)
        If llok Then
            RaiseEvent PostPrintDocument()
        End If

    End Sub
    Public Sub CloseDoc()
        Dim llok As Boolean = True

        If llok Then RaiseEvent PreCloseDocument(llok)
        If llok Then RaiseEvent CloseDocument(llok)
        If llok Then
            RaiseEvent PostCloseDocument()
        End If

    End Sub
    Public Sub ShowOptions()
        Dim llok As Boolean = True

        If llok Then RaiseEvent PreOptionsForm(llok)
        If llok Then RaiseEvent OptionsForm(llok)
        If llok Then
            RaiseEvent PostOptionsForm()
        End If

    End Sub
    ''' <summary>
    ''' While adding or editing, the save question comes first, and Cancel returns without raising
    ''' PreCloseForm. After that, PreCloseForm can still veto the Close call.
    ''' </summary>
    Public Sub CloseForm()
        Dim llok As Boolean = True

        If GetStatus() <> 0 Then
            If Not AskSaveQuestion() Then
                Return
            End If
        End If

        If llok Then RaiseEvent PreCloseForm(llok)
        If llok Then

            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Returns True without asking when SaveQuestion is off.
    ''' </summary>
    Public Function AskSaveQuestion() As Boolean
        Dim value As Boolean = True
        If _AskSaveQuestion Then

            ' If AskSaveQuestion then Ask
            Dim result As Integer = SFASK.AskQuestion(_SaveQuestion, _saveQuestionCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            ' MsgBoxResult.Cancel and DialogResult.Cancel share the value 2. Yes saves first; Yes
            ' and No both return True.
            If result = MsgBoxResult.Cancel Then
                ' False makes CloseForm return, so the form stays open in its current status.
                value = False
            ElseIf result = MsgBoxResult.Yes Then
                SaveForm()
            End If
        End If
        Return value

    End Function
    Private _ApplicationName As String
    ''' <summary>
    ''' DefaultValue only tells the designer which value counts as default and is not written to
    ''' disk; the backing fields here are not set from it.
    ''' </summary>
    <DefaultValue("Application Name")> _
     Public Property ApplicationName() As String
        Get
            Return _ApplicationName
        End Get
        Set(ByVal value As String)
            _ApplicationName = value
        End Set
    End Property

    Private _SaveQuestion As String
    <DefaultValue("Save?")> _
     Public Property SaveQuestionText() As String
        Get
            Return _SaveQuestion
        End Get
        Set(ByVal value As String)
            _SaveQuestion = value
        End Set
    End Property

    Private _AskSaveQuestion As Boolean
    <DefaultValue(True)> _
    Public Property SaveQuestion() As Boolean
        Get
            Return _AskSaveQuestion
        End Get
        Set(ByVal value As Boolean)
            _AskSaveQuestion = value
        End Set
    End Property

    Private _saveQuestionCaption As String
    <DefaultValue("Question")> _
     Public Property SaveQuestionCaption() As String
        Get
            Return _saveQuestionCaption
        End Get
        Set(ByVal value As String)
            _saveQuestionCaption = value
        End Set
    End Property

    Private _CloseOnSave As Boolean
    <DefaultValue(False)> _
    Public Property CloseOnSave() As Boolean
        Get
            Return _CloseOnSave
        End Get
        Set(ByVal value As Boolean)
            _CloseOnSave = value
        End Set
    End Property

    Private Sub ButtonNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNew.Click
        OpenHelp()

    End Sub

    Private Sub ButtonOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        OpenDoc()

    End Sub

    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        SaveForm()
    End Sub


    Private cFileDialog As CustomFileDialog

    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        PrintDoc()
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        CloseDoc()
    End Sub

    ''' <summary>
    ''' Both this and ButtonOptions_Click handle ButtonOptions.Click, so one click runs the
    ''' ShowOptions chain and also raises OpenOptions.
    ''' </summary>
    Private Sub ButtonItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOptions.Click
        Me.ShowOptions()
    End Sub

    ''' <summary>
    ''' Exit goes through CloseForm, so an unsaved add or edit triggers the save question before the
    ''' form closes.
    ''' </summary>
    Private Sub ButtonItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.CloseForm()
    End Sub
    ''' <summary>
    ''' Sets the named property through Sf4Reflection. Any exception is shown to the user through
    ''' SFASK instead of reaching the caller.
    ''' </summary>
    Public Sub ThreadSet(ByRef Control As Object, ByVal name As String, ByVal Value As Object)

        Try
            Sf4Reflection.SetProperty(Control, name, Value)
        Catch ex As Exception
            SFASK.AskQuestion(ex.Message)
        End Try

    End Sub

    'Start Button Animation
    Public Sub StartPulse()
        ' The timer switches the start button image on each tick until the button is clicked. The
        ' tooltip is placed at the form's location moved 24 pixels to the right.
        Timer_Pulse.Start()
        Dim pTooltip As Point = Me.Location
        pTooltip.X = pTooltip.X + 24
        SF4Tooltip.ShowTooltip(Office2007StartButton1, pTooltip)
    End Sub


    Private Sub ButtonOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOptions.Click
        RaiseEvent OpenOptions()
    End Sub

    ''' <summary>
    ''' Runs two passes over the item tree: first checkXML on every reachable file, then a rewrite
    ''' of category parent links. Each pass shows its own InfoForm, and DoEvents lets that form
    ''' paint while the work runs on the UI thread. Clearing validated makes every run check all
    ''' files again.
    ''' </summary>
    Private Sub ButtonValidatetoLatest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonValidatetoLatest.Click
        Dim xmlchecker As New XMLChecker
        Dim node As TreeNode
        Dim done As Integer
        Dim info As Object
        info = New InfoForm("Upgrading Please Wait", , Me)
        info.Show()
        info.BringToFront()
        Application.DoEvents()
        done = 0
        validated.Clear()
        For Each node In ShopHelper.getRefToItemsNode.Nodes
            Application.DoEvents()
            Math.Min(Threading.Interlocked.Increment(done), done - 1)
            Validatenode(node)
        Next
        info.close()

        Application.DoEvents()
        info = New InfoForm("Updating Parent Links", , Me)
        info.Show()
        info.BringToFront()
        Application.DoEvents()
        Dim tn As TreeNode
        For Each tn In ShopHelper.getRefToItemsNode.Nodes
            UpdateParent(tn)
        Next
        info.close()
        Application.DoEvents()
        info = Nothing


    End Sub

    ''' <summary>
    ''' The tag holds a file path, and only the part after the last backslash is kept. Only file
    ''' names starting with "ca" and ending with ".xml", matched case-sensitively, are treated as
    ''' categories. The parent's file name is uppercased and has ".XML" removed, so "ca12.xml"
    ''' becomes "CA12". Recursion enters category nodes only, so nothing under a non-category node
    ''' is visited.
    ''' </summary>
    Private Sub UpdateParent(ByVal tn As TreeNode)
        Dim _tagstring As String
        Dim parentid As String
        _tagstring = tn.Tag.ToString
        If _tagstring <> "" Then
            _tagstring = _tagstring.Remove(0, _tagstring.LastIndexOf("\") + 1)
        End If

        If _tagstring.StartsWith("ca") And _tagstring.EndsWith(".xml") Then
            If Not tn.Parent.Tag Is Nothing Then
                parentid = tn.Parent.Tag.ToString
                If parentid <> "" Then
                    parentid = parentid.Remove(0, parentid.LastIndexOf("\") + 1)
                    parentid = parentid.ToUpper.Replace(".XML", "")
                End If

                ' The category is looked up by the node's full tag path and saved at once, so each
                ' category file is written as the walk reaches it.
                Dim cat As CategoryData = GoCategories.GetCategory(tn.Tag.ToString)
                cat.ParentFile = parentid
                cat.Save()


                Dim subnode As TreeNode
                For Each subnode In tn.Nodes
                    UpdateParent(subnode)
                Next
            End If
        End If


    End Sub
    ''' <summary>
    ''' Runs only after the user confirms with OK. It makes a single checkXML pass with the price
    ''' fix on and does not run the parent-link pass.
    ''' </summary>
    Private Sub ButtonValidateWithPrice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonValidateWithPrice.Click

        If SFASK.AskQuestion("Are you sure you want to update you data with the Price Fix?" & vbCr & "Please take a backup of you data.", "WARNING", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
            Dim xmlchecker As New XMLChecker
            Dim info As Object
            Dim node As TreeNode
            info = New InfoForm("Upgrading Please Wait", , Me)
            info.Hide()
            info.Show()
            info.BringToFront()

            validated.Clear()
            For Each node In ShopHelper.getRefToItemsNode.Nodes
                Validatenode(node, True)
            Next
            info.close()
            info = Nothing
        End If
    End Sub
    Private validated As New ArrayList ' files checked in this run: a file under two parents is checked (and price fixed) once
    ''' <summary>
    ''' Depth-first walk. The tag is recorded before its file is checked, so a tag met a second time
    ''' is skipped along with that node's whole subtree.
    ''' </summary>
    Private Sub Validatenode(ByVal _node As TreeNode, Optional ByVal _pricefix As Boolean = False)
        If validated.Contains(_node.Tag) Then Exit Sub Else validated.Add(_node.Tag)


        Dim xmlchecker As New XMLChecker
        xmlchecker.checkXML(_node.Tag, True, _pricefix)

        Dim subnode As TreeNode
        For Each subnode In _node.Nodes
            Validatenode(subnode, _pricefix)
        Next
    End Sub

    Private Sub ButtonPrevious1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrevious1.Click, ButtonPrevious2.Click, ButtonPrevious3.Click, ButtonPrevious4.Click
        RaiseEvent LoadPrevious(sender)
    End Sub

    ''' <summary>
    ''' Shared by NewArchive, NewPublishArchive and ExtractZip; an archive left open is closed
    ''' before a new one is assigned.
    ''' </summary>
    Dim archive As ZipFile
    Public Sub CreateZip()
        NewArchive(4)
    End Sub
    ''' <summary>
    ''' Builds the backup file from the shop name and a year, month, day, hour and minute stamp. Two
    ''' backups in the same minute get the same name, and Truncate then overwrites the first instead
    ''' of CreateNew failing.
    ''' </summary>
    Private Sub NewArchive(ByVal method As Byte)
        ' Build a file path and open the required archive.
        Dim zipPath As String
        Dim action As FileMode = FileMode.CreateNew

        ' Month, day, hour and minute are zero-padded to two digits, so the stamps sort in time
        ' order.
        Dim backupdate As String = String.Concat( _
                    Now.Year.ToString, _
                    Now.Month.ToString("00"), _
                    Now.Day.ToString("00"), _
                    Now.Hour.ToString("00"), _
                    Now.Minute.ToString("00"))

        zipPath = GoApplication.StartupPath & "\backup\" & GoApplication.ShopData.GetName & backupdate & ".SF4"
        If File.Exists(zipPath) Then action = FileMode.Truncate
        If archive IsNot Nothing Then archive.Close()
        archive = New ZipFile(zipPath, method, action)

        Zip_AddFiles(True)
        archive.Close()

    End Sub

    ''' <summary>
    ''' The publish archive goes to the shop's web path under the shop name with no time stamp, so
    ''' each publish replaces the one before.
    ''' </summary>
    Public Sub NewPublishArchive()

        Dim method As Byte = 4
        ' Build a file path and open the required archive.
        Dim zipPath As String
        Dim action As FileMode = FileMode.CreateNew

        zipPath = GoApplication.ShopData.GetWebPath() & "\" & GoApplication.ShopData.GetName & ".SF4"
        If File.Exists(zipPath) Then action = FileMode.Truncate
        If archive IsNot Nothing Then archive.Close()
        archive = New ZipFile(zipPath, method, action)

        Zip_AddFiles(False)
        archive.Close()

    End Sub

    ''' <summary>
    ''' Adds each listed path that exists on disk and is not yet in the archive; CheckFileExists
    ''' returns -1 when the file is absent. A duplicate only sets the shared statusMessage. The
    ''' bar's maximum is the array length, but it moves only for files actually added.
    ''' </summary>
    Private Sub Zip_AddFiles(ByVal _withPictures As Boolean)

        Dim index As Integer
        ProgressBarItem1.Value = 0

        '*** get files ***'
        Dim files As String() = GetFiles()

        Me.ProgressBarItem1.Maximum = files.Length
        If files Is Nothing Then Exit Sub ' Safe exit
        For Each Item As String In files
            If Not Item Is Nothing Then
                If System.IO.File.Exists(Item) Then
                    index = archive.CheckFileExists(Item)
                    If index <> -1 Then
                        statusMessage = "File already exists"
                    Else
                        ProgressBarItem1.Value += 1
                        archive.Add(Item)
                    End If
                End If
            End If
        Next


        Me.ProgressBarItem1.Value = 0
        SetMessage("Done...")

    End Sub

    ''' <summary>
    ''' The KeyedList keeps each tag once. A VB array bound is its upper index, so retArray has
    ''' Count+1 slots and the last one stays Nothing, which Zip_AddFiles skips.
    ''' </summary>
    Function GetFiles() As String()
        Dim tempList As New PelradexLibrary.Collections.KeyedList
        For Each tn As TreeNode In GoApplication.Shopform.treeViewMain.Nodes
            GetMoreFiles(tn, tempList)
        Next

        Dim retArray(tempList.Count) As String
        Dim i As Integer = 0
        For Each t As String In tempList.Keys
            retArray(i) = t
            i = i + 1
        Next

        Return retArray

    End Function

    ''' <summary>
    ''' Adds the tags of descendants only, never of the root node passed in, working depth-first. It
    ''' returns the same list it fills.
    ''' </summary>
    Private Function GetMoreFiles(ByVal _tn As TreeNode, ByRef files As PelradexLibrary.Collections.KeyedList) As PelradexLibrary.Collections.KeyedList
        Dim tnitem As TreeNode

        For Each tnitem In _tn.Nodes
            If Not tnitem.Tag Is Nothing Then
                If Not files.Contains(tnitem.Tag) Then
                    files.Add(tnitem.Tag, "")
                End If
            End If
            GetMoreFiles(tnitem, files)
        Next

        Return files

    End Function
    ''' <summary>
    ''' Opens the shop's .SF4 archive in the startup folder and extracts everything into a fixed
    ''' temp folder, which CreateDir makes first if it is missing.
    ''' </summary>
    Private Sub ExtractZip()
        Dim zipPath As String = GoApplication.StartupPath & "\" & GoApplication.ShopData.GetName & ".SF4"
        Dim drive As String = zipPath.Substring(0, 3)

        archive = New ZipFile(zipPath)
        CreateDir()
        archive.ExtractAll("C:\temp\zipTemp")
        archive.Close()

    End Sub

    Private Sub CreateDir()
        If System.IO.Directory.Exists("C:\temp\zipTemp") = True Then Exit Sub
        System.IO.Directory.CreateDirectory("C:\temp\zipTemp")
    End Sub

    ''' <summary>
    ''' DoEvents lets the label repaint during long loops that run on the UI thread.
    ''' </summary>
    Public Sub SetMessage(ByVal _Message As String)
        ThreadSet(LabelMessage, "Text", _Message)
        Application.DoEvents()
    End Sub

    Public Function GetMessage() As String
        Return LabelMessage.Text
    End Function

    Public Sub SetProgressBar(ByVal _amount As Integer)

    End Sub

    ''' <summary>
    ''' Sets the amount through the one-argument overload, then shows the text through SetMessage.
    ''' </summary>
    Public Sub SetProgressBar(ByVal _amount As Integer, ByVal _StatusText As String)
        SetProgressBar(_amount)
        SetMessage(_StatusText)
    End Sub

    Private Sub ButtonArchive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonArchive.Click
        Dim zf As New ZipForm()
        zf.ShowDialog()
    End Sub


    Public Shared statusMessage As String
    Private Sub SF4Version_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SF4Version.DoubleClick

    End Sub

    ''' <summary>
    ''' The language chosen in the combo is set first, and GoLang.Prepare then runs with it.
    ''' </summary>
    Private Sub ComboBoxItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxItem1.Click
        Language.Language.SetLanguage(ComboBoxItem1.SelectedItem.text)
        GoLang.Prepare()
    End Sub

    Private Sub ButtonSFHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSFHome.Click

        Help.ShowHelp(Me, "http://wiki.pelradex.example")


    End Sub

    Private _switchimage As Boolean = False
    ''' <summary>
    ''' The two images alternate on each tick, and the sound plays only when the glow image goes on,
    ''' which is every other tick.
    ''' </summary>
    Private Sub Timer_Pulse_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Pulse.Tick
        If _switchimage = True Then

            Office2007StartButton1.Image = My.Resources.Basket48
            Office2007StartButton1.Refresh()
            _switchimage = False
        Else
            Office2007StartButton1.Image = My.Resources.basket48glow
            Office2007StartButton1.Refresh()
            _switchimage = True
            Sound.PlayWaveResource("ding.wav")
        End If
    End Sub

    ''' <summary>
    ''' Clicking puts back the plain image before the timer stops, so the glow image never stays
    ''' showing.
    ''' </summary>
    Private Sub Office2007StartButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Office2007StartButton1.Click
        Office2007StartButton1.Image = My.Resources.Basket48
        Timer_Pulse.Stop()
    End Sub
End Class
