' Shows the backup archives kept in the backup folder under the application's startup path, and
' lets the user open one, restore it, delete it or start a new backup. The constructor builds the
' two list views and fills ListViewArchive from the folder. Choosing a backup there opens it into
' the shared archive field, and Clear then fills fileListView from that archive's entries. The
' backup button asks Shopform to build the zip and starts a timer, which reloads the backup list
' once Shopform reports completion. Before the archive is replaced, its file deleted or the form
' closed, the archive is closed.
Imports System.IO

Public Class ZipForm
    Private cFileDialog As CustomFileDialog
    ''' <summary>
    ''' Archive opened from the selected ListViewArchive item; it stays Nothing until the first
    ''' selection.
    ''' </summary>
    Private archive As ZipFile

    Sub New()
        InitializeComponent()
        ' The six columns added here must stay in the same order as the SubItems that
        ' RefreshListView adds for each entry.
        fileListView.View = View.Details
        fileListView.GridLines = True
        Dim name As ColumnHeader = fileListView.Columns.Add("Name", 150, _
                                                            HorizontalAlignment.Left)
        Dim modified As ColumnHeader = fileListView.Columns.Add("Modified", 130, _
                                                                HorizontalAlignment.Left)
        Dim size As ColumnHeader = fileListView.Columns.Add("Size", 75, _
                                                            HorizontalAlignment.Right)
        Dim ratio As ColumnHeader = fileListView.Columns.Add("Ratio %", 50, _
                                                             HorizontalAlignment.Right)
        Dim compressedSize As ColumnHeader = fileListView.Columns.Add("Compressed size", 95, _
                                                                      HorizontalAlignment.Right)
        Dim dirName As ColumnHeader = fileListView.Columns.Add("Path", 250, _
                                                               HorizontalAlignment.Left)
        ListViewArchive.GridLines = True
        ListViewArchive.View = View.Details
        ' This single column holds each backup file's full path, and the selection, restore and
        ' delete handlers use that text as the file path.
        Dim filename As ColumnHeader = ListViewArchive.Columns.Add("FileName", 563, HorizontalAlignment.Left)


        EnableControls(False)
        EnableExtractRemoveButtons(False)

        cFileDialog = New CustomFileDialog()

        ' The captions set above are then replaced through Sf4Reflection.SetText; each column
        ' header call passes one more key to pick its own text.
        Sf4Reflection.SetText(Me, "Text", "Fred", "Archive")
        Sf4Reflection.SetText(Me.RibbonTabItem1, "Text", "Fred", "Archive")
        Sf4Reflection.SetText(Me.RibbonBar1, "Text", "Fred", "Archive")
        Sf4Reflection.SetText(Me.ButtonBackup, "Text", "Fred", "Archive")
        Sf4Reflection.SetText(Me.ButtonClose, "Text", "Fred", "Archive")
        Sf4Reflection.SetText(Me.ButtonDelete, "Text", "Fred", "Archive")
        Sf4Reflection.SetText(Me.ButtonRestore, "Text", "Fred", "Archive")
        Sf4Reflection.SetText(Me.ButtonItem13, "Text", "Fred", "Archive")
        Sf4Reflection.SetText(Me.ButtonItem2, "Text", "Fred", "Archive")
        Sf4Reflection.SetText(Me.ButtonItem3, "Text", "Fred", "Archive")
        Sf4Reflection.SetText(Me.ButtonItem4, "Text", "Fred", "Archive")

        Sf4Reflection.SetText(name, "Text", "Fred", "Archive", "ColumnName")
        Sf4Reflection.SetText(modified, "Text", "Fred", "Archive", "ColumnModified")
        Sf4Reflection.SetText(size, "Text", "Fred", "Archive", "ColumnSize")
        Sf4Reflection.SetText(ratio, "Text", "Fred", "Archive", "ColumnRatio")
        Sf4Reflection.SetText(compressedSize, "Text", "Fred", "Archive", "ColumnCompressed")
        Sf4Reflection.SetText(dirName, "Text", "Fred", "Archive", "ColumnPath")
        Sf4Reflection.SetText(filename, "Text", "Fred", "Archive", "ColumnFilename")
  
        ' This runs last, after both list views are configured.
        OpenBackupFiles()
    End Sub
  
    Private Sub EnableControls(ByVal value As Boolean)

  
    End Sub

    ''' <summary>
    ''' The backup folder must exist, because Directory.GetFiles throws if it does not; the paths it
    ''' returns already include the folder.
    ''' </summary>
    Private Sub OpenBackupFiles()
        Dim files() As String
        Dim path As String
        path = GoApplication.StartupPath & "\backup"
        files = Directory.GetFiles(path)

        ' Clearing first lets repeated calls, after a delete or a finished backup, rebuild the
        ' list without duplicates.
        ListViewArchive.Items.Clear()

        For Each f As String In files
            ListViewArchive.Items.Add(f)
        Next f
        files = Nothing
    End Sub

    Private Sub ExtractBackupFile()

        archive.ExtractAll("")
        DisplayStatusMessage()
    
    End Sub

    ''' <summary>
    ''' Fills fileListView with one row per archive entry, and leaves the list untouched when the
    ''' archive has no entry list.
    ''' </summary>
    Private Sub RefreshListView()
        Dim entries As List(Of ZipEntry) = archive.Entries
        If entries Is Nothing Then
            Return
        End If

        fileListView.Items.Clear()

        ' Clearing the items drops any selection, so the buttons are disabled to match.
        EnableExtractRemoveButtons(False)

        For Each e As ZipEntry In entries
            ' The entry name is split at its last backslash. For "data\shop.xml" the Name column
            ' gets "shop.xml" and the Path column gets "data"; a name with no backslash has an empty path.
            Dim slashPos As Integer = e.Name.LastIndexOf("\")
            Dim dirName As String = e.Name.Substring(0, Math.Max(slashPos, 0))
            Dim lvi As ListViewItem = New ListViewItem(e.Name.Substring(slashPos + 1))
            lvi.SubItems.Add(e.ModifiedDateTime.ToString(System.Threading.Thread.CurrentThread. _
                                                         CurrentUICulture))
            lvi.SubItems.Add(e.Size.ToString(System.Threading.Thread.CurrentThread. _
                                             CurrentUICulture))
            Dim ratio As Integer
            ' The ratio is the percent of space saved. A zero size is caught here to avoid
            ' dividing by zero. For Size 200 and CompressedSize 50, it is (150 / 200) * 100 = 75.
            If e.Size = 0 Then
                ratio = 0
            Else

                ratio = Convert.ToInt32((Convert.ToDouble(e.Size - e.CompressedSize) / e.Size) * 100)

            End If
            ' An entry that grew, such as Size 100 with CompressedSize 120, gives -20, which is
            ' clamped to 0.
            ratio = IIf(ratio < 0, 0, ratio)

            lvi.SubItems.Add(ratio.ToString(System.Threading.Thread.CurrentThread. _
                                            CurrentUICulture))
            lvi.SubItems.Add(e.CompressedSize.ToString(System.Threading.Thread. _
                                                       CurrentThread.CurrentUICulture))
            lvi.SubItems.Add(dirName)
            fileListView.Items.Add(lvi)
        Next
    End Sub

    Public Sub DisplayStatusMessage()


    End Sub

    ''' <summary>
    ''' The title becomes "Compression sample-" plus the text after the last backslash. For
    ''' "C:\app\backup\a.zip" that is "Compression sample-a.zip"; a name with no backslash gives -1,
    ''' so the whole name is used.
    ''' </summary>
    Private Sub ChangeTitle(ByVal name As String, ByVal method As Byte)
        Dim loc As Integer = name.LastIndexOf("\")
        Dim compressionMethod As String = Nothing
        If method = &H6 Then
            compressionMethod = "GZip"
        End If
        If method = &H4 Then
            compressionMethod = "Deflate"
        End If
        Me.Text = "Compression sample" & "-" & name.Substring(loc + 1)
    End Sub

    ''' <summary>
    ''' RefreshListView reads archive.Entries, so Clear is only useful once archive has been
    ''' assigned.
    ''' </summary>
    Private Sub Clear()
        Me.Text = "Compression sample"
        EnableExtractRemoveButtons(False)
        EnableControls(False)
        fileListView.Items.Clear()
        RefreshListView()
    End Sub

    Public Shared statusMessage As String

    ''' <summary>
    ''' Returns an empty string when the dialog is cancelled.
    ''' </summary>
    Private Function GetFolderName() As String
        Dim folderName As String = String.Empty
        Dim dlg As FolderBrowserDialog = New FolderBrowserDialog()

        If dlg.ShowDialog() = DialogResult.OK Then
            folderName = dlg.SelectedPath
        End If
        Return folderName
    End Function

    Private Sub CreateDir()
        If Directory.Exists("C:\temp\zipTemp") Then
            Return
        End If
        Directory.CreateDirectory("C:\temp\zipTemp")
    End Sub


    Private Sub fileListView_SelectedIndexChanged(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) Handles _
        fileListView.SelectedIndexChanged

        ' The buttons are enabled only while at least one entry is selected.
        If fileListView.SelectedIndices.Count > 0 Then
            EnableExtractRemoveButtons(True)
        Else
            EnableExtractRemoveButtons(False)
        End If
    End Sub

    Private Sub fileListView_MouseUp(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.MouseEventArgs) Handles fileListView.MouseUp

        ' A right click stops early when nothing is selected or when the click does not land on an
        ' item.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If fileListView.SelectedIndices.Count = 0 Then
                Return
            End If
            Dim info As ListViewHitTestInfo = fileListView.HitTest(e.X, e.Y)
            If info.Item Is Nothing Then
                Return
            End If
        End If
    End Sub

    Private Sub EnableExtractRemoveButtons(ByVal value As Boolean)
     
    End Sub

    Private Sub ListViewArchive_SelectedIndexChanged(ByVal sender As System.Object, _
                                                     ByVal e As System.EventArgs) Handles ListViewArchive. _
                                                     SelectedIndexChanged
        If ListViewArchive.SelectedItems.Count = 0 Then
            Return
        End If
        Dim name As String = ListViewArchive.SelectedItems.Item(0).Text

        ' A selected item without text sends focus to the file list, and no archive is opened.
        If name Is Nothing Then
            fileListView.Focus()
            Return
        End If


        ' The archive already open is closed before the field is replaced.
        If archive IsNot Nothing Then
            archive.Close()
        End If
        archive = New ZipFile(name)
        ' Clear runs after the new ZipFile is assigned, so the file list shows this archive's
        ' entries.
        Clear()
        Try
            DisplayStatusMessage()
            ChangeTitle(name, archive.CompressionMethod)
            EnableControls(True)
        Catch ex As Exception
            Clear()
        End Try
    End Sub

    Private Sub ButtonNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBackup.Click

        ' The backup is made by Shopform; the timer started next watches for it to finish.
        GoApplication.Shopform.CreateZip()
        TimerRefresh.Enabled = True

    End Sub

    Private Sub ButtonRestore_Click(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) Handles ButtonRestore.Click
        ' A restore needs a selected backup, and ExtractBackupFile works on the archive opened by
        ' that selection.
        If ListViewArchive.SelectedItems.Count = 0 Then
            Return
        End If
        ExtractBackupFile()

    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If ListViewArchive.SelectedItems.Count = 0 Then
            Return
        End If
        ' Any opened archive is closed before the selected backup file can be deleted.
        If archive IsNot Nothing Then
            archive.Close()
        End If
        If System.IO.File.Exists(ListViewArchive.SelectedItems.Item(0).Text) Then
            System.IO.File.Delete(ListViewArchive.SelectedItems.Item(0).Text)
        End If

        ' Reloading the list removes the deleted file from view.
        OpenBackupFiles()
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        If archive IsNot Nothing Then
            archive.Close()
        End If
        Me.Close()
    End Sub

    Private Sub TimerRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresh.Tick
        Dim st As String
        st = GoApplication.Shopform.GetMessage()
        ' Any message other than exactly "Done..." leaves the timer running, so it checks again on
        ' the next tick. Only completion stops the timer and reloads the backups.
        If st <> "Done..." Then Exit Sub

        TimerRefresh.Enabled = False

        OpenBackupFiles()
    End Sub
End Class
