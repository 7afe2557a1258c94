' Shows a local web folder and a remote FTP folder side by side, and lets the user open local
' files, upload the whole local folder tree, and rename, delete or create remote entries. Each
' list view keeps its current folder path in its Tag, and the depth counters decide whether a ".."
' row is added; navigation appends or strips one path segment and then refills the view. Every FTP
' action builds a new FTPclient from the shop settings rather than keeping a connection open. One
' InfoForm notice is reused for progress text and is closed by the "CLOSEDIALOG" message. The
' remote Tag is set only by FillRemoteView, so Connect has to run before uploading, renaming or
' creating folders has a remote path to work with.
Imports LorraVik.Controls
Imports LorraVik.FTP

Partial Public Class PublishForm
    Private prevent_return As Boolean = False
    Private lvl_mdown As Boolean
    Private lvr_mdown As Boolean
    Private ftpConnectTooltip As String
    Private ftpDisconnectTooltip As String
    Private connectionRed As String
    Private connectionYellow As String
    Private connectionGreen As String
    Private iconList As New ImageList
    ''' <summary>
    ''' Directory levels below the starting remote folder. Remote navigation changes it, and the
    ''' remote ".." row depends on it.
    ''' </summary>
    Private depth As Integer = 0
    ''' <summary>
    ''' Directory levels below the shop web folder. Local navigation changes it, and the local ".."
    ''' row and the Back button depend on it.
    ''' </summary>
    Private localDepth As Integer = 0
    Private publishThread As System.Threading.Thread
    Private connectionThread As System.Threading.Thread
    ''' <summary>
    ''' Set once in PublishForm_Load and used as the fallback folder when the local view has no Tag
    ''' yet.
    ''' </summary>
    Private ShopWebPath As String = ""
    ''' <summary>
    ''' Runs SetTag over the whole form first, then calls SetText again on each named button and
    ''' column header, passing the header's own name as an extra argument for the columns.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SetTag(Me, "")

        Sf4Reflection.SetText(Button_up_local, "Text", "Fred", "FTP")
        Sf4Reflection.SetText(ButtonConnect, "Text", "Fred", "FTP")
        Sf4Reflection.SetText(ButtonItem13, "Text", "Fred", "FTP")
        Sf4Reflection.SetText(ButtonQatConnect, "Text", "Fred", "FTP")
        Sf4Reflection.SetText(ButtonQatLocalRefresh, "Text", "Fred", "FTP")
        Sf4Reflection.SetText(ButtonQATUpload, "Text", "Fred", "FTP")
        Sf4Reflection.SetText(ButtonRefresh, "Text", "Fred", "FTP")
        Sf4Reflection.SetText(Buttonupload, "Text", "Fred", "FTP")
        Sf4Reflection.SetText(column_local_attributes, "Text", "Fred", "FTP", "column_local_attributes")
        Sf4Reflection.SetText(column_local_comments, "Text", "Fred", "FTP", "column_local_comments")
        Sf4Reflection.SetText(column_local_filename, "Text", "Fred", "FTP", "column_local_filename")
        Sf4Reflection.SetText(column_local_modified, "Text", "Fred", "FTP", "column_local_modified")
        Sf4Reflection.SetText(column_local_size, "Text", "Fred", "FTP", "column_local_size")
        Sf4Reflection.SetText(ColumnHeader1, "Text", "Fred", "FTP", "ColumnHeader1")
        Sf4Reflection.SetText(ColumnHeader2, "Text", "Fred", "FTP", "ColumnHeader2")
        Sf4Reflection.SetText(ColumnHeader3, "Text", "Fred", "FTP", "ColumnHeader3")
        Sf4Reflection.SetText(ColumnHeader4, "Text", "Fred", "FTP", "ColumnHeader4")
        Sf4Reflection.SetText(ColumnHeader5, "Text", "Fred", "FTP", "ColumnHeader5")
    End Sub
    ''' <summary>
    ''' Walks the object tree by late binding, through "controls" and then "subitems", and calls
    ''' SetText on every object it reaches. Each step has its own empty Catch, so an object without
    ''' one of these members is skipped without stopping the walk over its siblings.
    ''' </summary>
    Private Sub SetTag(ByRef obj As Object, ByVal name As String)
        Try
            Sf4Reflection.SetText(obj, "Text", "Fred", "FTP")
        Catch ex As Exception

        End Try
        Try
            ' Late-bound access: on objects that have no controls collection this throws, and the
            ' empty Catch below skips them.
            For Each control_item In obj.controls
                SetTag(control_item, name)
            Next
        Catch ex As Exception

        End Try
        Try
            For Each control_item In obj.subitems
                SetTag(control_item, name)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The single progress notice shared by both SendMessage overloads; Nothing means no notice is
    ''' open.
    ''' </summary>
    Private _notice As Dialogs.InfoForm
    ''' <summary>
    ''' "CLOSEDIALOG" is a control word, not display text: it closes and clears the notice. Any
    ''' other text opens a new topmost notice the first time and after that only updates it, so
    ''' calling this repeatedly in a loop reuses one window.
    ''' </summary>
    Private Sub SendMessage(ByVal _message As String)
        If _message = "CLOSEDIALOG" Then
            If _notice IsNot Nothing Then
                Me._notice.Close()
                Me._notice = Nothing
            End If
        Else
            If _notice Is Nothing Then
                Me._notice = New Dialogs.InfoForm(_message, "", Me)
                Me._notice.Show()
                Me._notice.BringToFront()
                Me._notice.TopMost = True
            Else
                Me._notice.SetText(_message, "")

            End If
        End If
    End Sub
    ''' <summary>
    ''' Works like the one-argument overload but also sets a second line. On update it pumps the
    ''' message loop so the new text is painted while the calling loop keeps the UI thread busy.
    ''' </summary>
    Private Sub SendMessage(ByVal _message As String, ByVal _submessage As String)
        If _message = "CLOSEDIALOG" Then
            If _notice IsNot Nothing Then
                Me._notice.Close()
                Me._notice = Nothing
            End If
        Else
            If _notice Is Nothing Then
                Me._notice = New Dialogs.InfoForm(_message, _submessage, Me)
                Me._notice.Show()
                Me._notice.BringToFront()
                Me._notice.TopMost = True
            Else
                Me._notice.SetText(_message, _submessage)
                Application.DoEvents()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the local web folder path from the shop file path by cutting its last four characters
    ''' and appending "web". For example "C:\Shops\demo.dat" gives "C:\Shops\demoweb".
    ''' </summary>
    Private Sub PublishForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim path As String = GoApplication.ShopData.GetFilePath()
        path = path.Substring(0, path.Length - 4)
        path = path & "web"
        ShopWebPath = path
        ' localDepth is still 0 here, so the first listing has no ".." row.
        FillLocalView(path)
    End Sub
    ''' <summary>
    ''' Lists subfolders first and then files of _location into the local view, and stores _location
    ''' in the view's Tag. Folder rows get ImageIndex 0 and "Directory" in column 1, which the
    ''' double-click handler reads to tell folders from files.
    ''' </summary>
    Private Sub FillLocalView(ByVal _location As String)
        Me.list_view_local.BeginUpdate()
        Try
            ' A missing folder leaves the current items and Tag unchanged; the Finally block still
            ' ends the update.
            If Not System.IO.Directory.Exists(_location) Then
                Exit Sub
            End If
            Me.list_view_local.Items.Clear()
            ' The Tag is the view's current folder; double-click navigation, Refresh and Upload
            ' read it back.
            Me.list_view_local.Tag = _location

            Dim item As ListViewItem = Nothing
            Dim info As New System.IO.DirectoryInfo(_location)
            ' The ".." row has no Tag; double-clicking it strips the last segment from the view's
            ' Tag instead.
            If localDepth <> 0 Then
                item = Me.list_view_local.Items.Add("..")
                item.ImageIndex = 0
                item.SubItems.Add("Directory")
            End If
            ' Each entry has its own Try, so one unreadable folder is skipped without ending the
            ' listing.
            For Each di As System.IO.DirectoryInfo In info.GetDirectories("*.*")
                Try
                    item = Me.list_view_local.Items.Add(di.Name)
                    ' Tag holds the full path, which Process.Start uses for files in the
                    ' double-click handler.
                    item.Tag = _location & "\" & di.Name
                    item.ImageIndex = 0
                    item.SubItems.Add("Directory")
                    item.SubItems.Add(di.LastWriteTime.ToShortDateString() & ", " & di.LastWriteTime.ToShortTimeString)
                    System.Windows.Forms.Application.DoEvents()
                Catch ec As Exception

                End Try
            Next
            Dim lowerName As String = ""
            ' Names are compared in lower case and by their ending only, with no dot check, so
            ' "Thumbs.DB" and a file named "mydb" are both skipped.
            For Each fi As System.IO.FileInfo In info.GetFiles("*.*")
                Try
                    lowerName = fi.Name.ToLower
                    If lowerName.EndsWith("db") Then Continue For
                    If lowerName.EndsWith("sys") Then Continue For
                    If lowerName.EndsWith("com") Then Continue For
                    If lowerName.EndsWith("bat") Then Continue For
                    item = Me.list_view_local.Items.Add(fi.Name)
                    item.Tag = _location & "\" & fi.Name

                    ' Icon indexes: 0 folder, 1 png, 2 bmp, 3 gif, 4 jpg or jpeg, 5 any other
                    ' file, 6 htm or html.
                    If lowerName.EndsWith("jpg") OrElse lowerName.EndsWith("jpeg") Then
                        item.ImageIndex = 4
                    ElseIf lowerName.EndsWith("png") Then
                        item.ImageIndex = 1
                    ElseIf lowerName.EndsWith("gif") Then
                        item.ImageIndex = 3
                    ElseIf lowerName.EndsWith("bmp") Then
                        item.ImageIndex = 2
                    ElseIf lowerName.EndsWith("htm") OrElse lowerName.EndsWith("html") Then
                        item.ImageIndex = 6
                    Else
                        item.ImageIndex = 5
                    End If

                    ' "/" on a Long gives a Double, so 1536 bytes shows as "1536 bytes (1.5kb)".
                    item.SubItems.Add(fi.Length.ToString & " bytes (" & (fi.Length / 1024).ToString & "kb)")
                    item.SubItems.Add(fi.LastWriteTime.ToShortDateString & ", " & fi.LastWriteTime.ToShortTimeString)

                    item.SubItems.Add(fi.Attributes.ToString())
                    Me.ContextMenu = Nothing
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        Finally
            ' Pairs with BeginUpdate at the top, including on the early Exit Sub path.
            Me.list_view_local.EndUpdate()
        End Try

    End Sub

    ''' <summary>
    ''' Lists the remote folder _location through FTP, directories in a first pass and files in a
    ''' second, with the same filters and icon indexes as the local view. On success it enables
    ''' Upload and shows a "Connected" message; this happens on every call, including refreshes
    ''' after upload and rename. Any failure outside the per-item Try blocks ends the update, closes
    ''' the notice and shows the exception text.
    ''' </summary>
    Private Sub FillRemoteView(ByVal _location As String)
        Try
            Dim _ftp As New LorraVik.FTP.FTPclient(GoApplication.ShopData.GetFTPHostname, _
                                                       GoApplication.ShopData.GetFTPUser, _
                                                       GoApplication.ShopData.GetFTPPwd, _
                                                       GoApplication.ShopData.GetFTPPassive)
            Me.list_view_remote.Items.Clear()
            Me.list_view_remote.BeginUpdate()
            ' The Tag is set before the listing is read, so it already holds the new path if the
            ' listing then fails.
            Me.list_view_remote.Tag = _location
            Dim item As ListViewItem = Nothing
            ' Here depth decides the ".." row; it is set by the remote double-click handler before
            ' this call.
            If depth <> 0 Then
                item = Me.list_view_remote.Items.Add("..")
                item.ImageIndex = 0
                item.SubItems.Add("Directory")
            End If
            ' The listing is read once and both loops below walk the same result.
            Dim files As LorraVik.FTP.FTPdirectory = _ftp.ListDirectoryDetail(_location)

            Me.SendMessage("Adding Directories")

            For Each file As FTPfileInfo In files
                If file.IsDirectory Then
                    Try
                        item = Me.list_view_remote.Items.Add(file.NameOnly)

                        item.Tag = _location & "/" & file.NameOnly
                        item.ImageIndex = 0
                        item.SubItems.Add("Directory")
                        item.SubItems.Add(file.FileDateTime.ToShortDateString)
                        item.SubItems.Add(file.Permission)
                        System.Windows.Forms.Application.DoEvents()
                    Catch ec As Exception

                    End Try
                End If

            Next
            Dim lowerName As String = ""
            ' The second pass puts all files after all folders, whatever order the server returns.
            For Each file As FTPfileInfo In files
                If file.IsFile Then
                    Try
                        ' Shows each file name on the shared notice; the two-argument overload
                        ' repaints it right away.
                        Me.SendMessage("Reading", file.Filename.ToLower)
                        lowerName = file.Filename.ToLower
                        If lowerName.EndsWith("db") Then Continue For
                        If lowerName.EndsWith("sys") Then Continue For
                        If lowerName.EndsWith("com") Then Continue For
                        If lowerName.EndsWith("bat") Then Continue For

                        item = Me.list_view_remote.Items.Add(file.Filename)
                        ' The item Tag is built from the current folder and NameOnly.
                        item.Tag = _location & "/" & file.NameOnly

                        If lowerName.EndsWith("jpg") OrElse lowerName.EndsWith("jpeg") Then
                            item.ImageIndex = 4
                        ElseIf lowerName.EndsWith("png") Then
                            item.ImageIndex = 1
                        ElseIf lowerName.EndsWith("gif") Then
                            item.ImageIndex = 3
                        ElseIf lowerName.EndsWith("bmp") Then
                            item.ImageIndex = 2
                        ElseIf lowerName.EndsWith("htm") OrElse lowerName.EndsWith("html") Then
                            item.ImageIndex = 6
                        Else
                            item.ImageIndex = 5
                        End If

                        ' Same size format as the local view, for example 2048 gives "2048 bytes
                        ' (2kb)".
                        item.SubItems.Add(file.Size.ToString & " bytes (" & (file.Size / 1024).ToString & "kb)")
                        item.SubItems.Add(file.FileDateTime.ToShortDateString)
                        item.SubItems.Add(file.Permission)

                        Me.ContextMenu = Nothing
                        System.Windows.Forms.Application.DoEvents()
                    Catch ef As Exception

                    End Try

                End If

            Next

            ' Ends the update on the success path; the Catch below ends it on failure.
            Me.list_view_remote.EndUpdate()
            Me.Buttonupload.Enabled = True
            SendMessage("CLOSEDIALOG")
            SFASK.AskQuestion("Connected", "FTP Connection", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        Catch ex As Exception
            ' EndUpdate is repeated here because this path does not reach the line above.
            Me.list_view_remote.EndUpdate()
            SendMessage("CLOSEDIALOG")
            SFASK.AskQuestion(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Folder rows (column 1 is "Directory") move the view one level down or up and adjust
    ''' localDepth to match; other rows are opened with the shell by their full path in Tag.
    ''' </summary>
    Private Sub list_view_local_DoubleClick(ByVal sender As Object, ByVal args As System.EventArgs) Handles list_view_local.DoubleClick
        If Me.list_view_local.SelectedIndices.Count = 0 Then Exit Sub

        Dim item As ListViewItem = Me.list_view_local.SelectedItems(0)

        ' Only folder rows and ".." have "Directory" in this column; file rows have the size text
        ' there.
        If item.SubItems.Item(1).Text.Equals("Directory") Then


            Dim path As String = Me.list_view_local.Tag.ToString

            If item.Text.Equals("..") Then
                ' For example "C:\Shops\demoweb\img" becomes "C:\Shops\demoweb".
                path = path.Substring(0, path.LastIndexOf("\"))
                localDepth -= 1
            Else
                path &= "\" & item.Text
                localDepth += 1
            End If

            Me.FillLocalView(path)
            ' The Back button uses the ".." row, which exists only while localDepth is above 0.
            Me.Button_up_local.Enabled = (localDepth > 0)

        Else
            Try
                ' Starts the file with the program the shell has registered for its type.
                System.Diagnostics.Process.Start(item.Tag.ToString)
            Catch ex As Exception
                SFASK.AskQuestion(ex.Message & vbNewLine & vbNewLine & ex.StackTrace & vbNewLine & vbNewLine & ex.ToString())
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Renames the selected remote entry on the server when the user commits a new label. A Nothing
    ''' label, which the list view passes when the edit is cancelled, or an unchanged label cancels
    ''' the edit without any FTP call. If the server refuses, the error is shown and the label
    ''' reverts.
    ''' </summary>
    Private Sub list_view_remote_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles list_view_remote.AfterLabelEdit
        If Me.list_view_remote.SelectedItems(0).Text = e.Label Or e.Label Is Nothing Then
            e.CancelEdit = True
        Else
            Dim _ftp As New LorraVik.FTP.FTPclient(GoApplication.ShopData.GetFTPHostname, _
                                                       GoApplication.ShopData.GetFTPUser, _
                                                       GoApplication.ShopData.GetFTPPwd, _
                                                       GoApplication.ShopData.GetFTPPassive)
            Dim path As String = ""
            Dim item As ListViewItem
            item = Me.list_view_remote.SelectedItems(0)

            ' With no remote Tag yet the path falls back to the root, so the target becomes "/"
            ' plus the names.
            If Not (Me.list_view_remote.Tag Is Nothing) Then
                path = Me.list_view_remote.Tag + "/"
            Else
                path = "/"
            End If
            SendMessage("Renaming", item.Text)
            ' ImageIndex 0 marks a folder in both list views, so this chooses a folder or a file
            ' rename.
            If item.ImageIndex = 0 Then
                If _ftp.FtpDirectoryRename(path & item.Text, path & e.Label) Then
                    e.CancelEdit = False
                Else
                    SFASK.AskQuestion(_ftp.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.CancelEdit = True
                End If
            Else
                If _ftp.FtpFileRename(path & item.Text, path & e.Label) Then
                    e.CancelEdit = False
                Else
                    SFASK.AskQuestion(_ftp.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.CancelEdit = True
                End If
            End If
        End If
        ' Closes the notice on every path, even when no rename was tried.
        SendMessage("CLOSEDIALOG")
        If e.CancelEdit = False Then
            ' Only rows added by the new-folder menu carry this Tag; the listing is reloaded so
            ' the renamed folder gets a normal row with a path Tag.
            If Me.list_view_remote.SelectedItems(0).Tag = "SF3.NEWFOLDER" Then
                FillRemoteView(Me.list_view_remote.Tag)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Blocks editing of the ".." row so it can never be sent to the server as a rename.
    ''' </summary>
    Private Sub list_view_remote_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles list_view_remote.BeforeLabelEdit
        If Me.list_view_remote.SelectedItems.Count > 0 Then
            If Me.list_view_remote.SelectedItems(0).Text = ".." Then
                e.CancelEdit = True
            Else
                e.CancelEdit = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the remote view into a folder or up one level and updates depth before the listing
    ''' reloads; file rows do nothing here.
    ''' </summary>
    Private Sub list_view_remote_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles list_view_remote.DoubleClick
        If Me.list_view_remote.SelectedIndices.Count = 0 Then Exit Sub

        Dim item As ListViewItem = Me.list_view_remote.SelectedItems(0)

        If item.SubItems.Item(1).Text.Equals("Directory") Then


            Dim path As String = Me.list_view_remote.Tag.ToString

            If item.Text.Equals("..") Then
                ' For example "/shop/img" becomes "/shop".
                path = path.Substring(0, path.LastIndexOf("/"))
                depth -= 1
            Else
                path &= "/" & item.Text
                depth += 1
            End If

            Me.FillRemoteView(path)
            ' The local Back button follows the local depth only.
            Me.Button_up_local.Enabled = (localDepth > 0)

        End If

    End Sub
    ''' <summary>
    ''' Uploads only the files directly inside LocalPath, each to FTPPath plus "/" plus its file
    ''' name; subfolders are handled by UploadDirectories.
    ''' </summary>
    Private Sub UploadFiles(ByRef _ftp As LorraVik.FTP.FTPclient, ByVal LocalPath As String, ByVal FTPPath As String)
        Dim fileName As String = ""
        For Each filePath As String In System.IO.Directory.GetFiles(LocalPath)
            fileName = IO.Path.GetFileName(filePath)
            fileName = FTPPath & "/" & fileName
            SendMessage("Uploading", filePath)
            _ftp.Upload(filePath, fileName)
        Next
    End Sub

    ''' <summary>
    ''' Creates on the server the folder named like the last segment of LocalPath, under FTPPath.
    ''' </summary>
    Private Sub UploadDirectory(ByRef _ftp As LorraVik.FTP.FTPclient, ByVal LocalPath As String, ByVal FTPPath As String)
        Dim DirName As String
        Dim ftppath2 As String = ""
        DirName = IO.Path.GetFileName(LocalPath)
        ' For example LocalPath "C:\Shops\demoweb\img" with FTPPath "/shop" gives "/shop/img".
        ftppath2 = FTPPath & "/" & DirName
        SendMessage("Creating", ftppath2)
        _ftp.FtpCreateDirectory(ftppath2)
    End Sub

    ''' <summary>
    ''' Copies the local tree depth first: files of this level, then for each subfolder its remote
    ''' folder is created and the call recurses with the extended remote path. A local "img\a.png"
    ''' with FTPPath "/shop" ends up as "/shop/img/a.png".
    ''' </summary>
    Private Sub UploadDirectories(ByRef _ftp As LorraVik.FTP.FTPclient, ByVal LocalPath As String, ByVal FTPPath As String)
        Dim DirName As String = ""

        ' Files go first, so the current remote folder is filled before any subfolder is created.
        UploadFiles(_ftp, LocalPath, FTPPath)
        For Each path As String In System.IO.Directory.GetDirectories(LocalPath)
            DirName = IO.Path.GetFileName(path)
            ' The remote folder has to exist before the recursive call uploads into it.
            UploadDirectory(_ftp, path, FTPPath)
            UploadDirectories(_ftp, path, FTPPath & "/" & DirName)
        Next
        ' Runs at the end of every level, so the notice closes and reopens as the recursion goes
        ' on.
        SendMessage("CLOSEDIALOG")
    End Sub

    ''' <summary>
    ''' Uploads the whole current local folder into the current remote folder, then reloads the
    ''' remote view whether or not the upload finished.
    ''' </summary>
    Private Sub ButtonUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Buttonupload.Click
        Dim localpath As String = Me.list_view_local.Tag
        Dim ftppath As String = Me.list_view_remote.Tag
        Try
            Dim _ftp As New LorraVik.FTP.FTPclient(GoApplication.ShopData.GetFTPHostname, _
                                                       GoApplication.ShopData.GetFTPUser, _
                                                       GoApplication.ShopData.GetFTPPwd, _
                                                       GoApplication.ShopData.GetFTPPassive)
            ' The first exception stops the whole upload; entries already sent stay on the server.
            UploadDirectories(_ftp, localpath, ftppath)
        Catch ex As Exception
            SendMessage("CLOSEDIALOG")
            SFASK.AskQuestion(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Also runs after a failure, so the view shows what got uploaded.
        FillRemoteView(ftppath)
    End Sub

    ''' <summary>
    ''' Normalises the configured FTP path to start with "/" and not end with one, then fills the
    ''' remote view from it.
    ''' </summary>
    Private Sub buttonConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonConnect.Click
        SendMessage("Connecting to FTP")
        Dim path As String = GoApplication.ShopData.GetFTPPath()
        ' Examples: an empty setting gives "/", "shop/" gives "/shop", and "/shop" stays
        ' unchanged.
        If path = "" Then
            path = "/"
        Else
            If Not (path.StartsWith("/")) Then
                path = "/" & path
            End If
            If (path.EndsWith("/")) Then
                path = path.Substring(0, path.Length - 1)
            End If
        End If
        ' FillRemoteView closes the notice itself; the close below covers the case where it did
        ' not.
        FillRemoteView(path)
        SendMessage("CLOSEDIALOG")

    End Sub

    ''' <summary>
    ''' Back depends on ".." being item 0, which only holds while localDepth is not 0. It selects that
    ''' row and reuses the double-click handler.
    ''' </summary>
    Private Sub button_up_local_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_up_local.Click
        Me.list_view_local.Items(0).Selected = True
        Me.list_view_local_DoubleClick(Nothing, Nothing)
    End Sub


    Private Sub button_refresh_local_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ' Uses the shop web folder until an earlier successful FillLocalView sets the Tag.
        Dim path As String = ShopWebPath
        If Me.list_view_local.Tag IsNot Nothing Then path = Me.list_view_local.Tag.ToString
        Me.FillLocalView(path)
    End Sub


    Private Sub ButtonQatLocalRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonQatLocalRefresh.Click
        button_refresh_local_Click(Nothing, Nothing)
    End Sub

    Private Sub ButtonQatConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonQatConnect.Click
        buttonConnect_Click(Nothing, Nothing)
    End Sub

    Private Sub ButtonQATUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonQATUpload.Click
        ButtonUpload_Click(Nothing, Nothing)
    End Sub

    Private Sub ButtonItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem13.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the selected remote entries after one confirmation, asking again for each folder.
    ''' Rows the server accepts are tagged, and only those are removed from the list afterwards, so
    ''' failed rows stay visible.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        If Me.list_view_remote.SelectedItems.Count > 0 Then
            If SFASK.AskQuestion("Are you sure you wish to Delete the Selected File(s)?", "WARNING", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                Dim _ftp As New LorraVik.FTP.FTPclient(GoApplication.ShopData.GetFTPHostname, _
                                                           GoApplication.ShopData.GetFTPUser, _
                                                           GoApplication.ShopData.GetFTPPwd, _
                                                           GoApplication.ShopData.GetFTPPassive)
                Dim item As ListViewItem
                Dim path As String = ""
                ' With no remote Tag the path is just the item text.
                For Each item In Me.list_view_remote.SelectedItems
                    If Not (Me.list_view_remote.Tag Is Nothing) Then
                        path = Me.list_view_remote.Tag + "/" + item.Text
                    Else
                        path = item.Text
                    End If
                    SendMessage("Deleteing", item.Text)
                    ' ImageIndex 0 marks folders; the ".." row is skipped because its path does
                    ' not name a real folder.
                    If item.ImageIndex = 0 Then
                        If item.Text = ".." Then Continue For
                        If SFASK.AskQuestion("Delete Directory?", "WARNING", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                            If _ftp.FtpDeleteDirectory(path) Then
                                ' Marks the row for the second loop rather than removing it while
                                ' the selection is being walked.
                                item.Tag = "SF4.DELETE.ME"
                            Else
                                SFASK.AskQuestion("Unable to delete " & path & vbLf & vbCr & "You can only Delete an Empty Directory", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        End If
                    Else
                        If _ftp.FtpDelete(path) Then
                            item.Tag = "SF4.DELETE.ME"
                        Else
                            SFASK.AskQuestion("Unable to delete " & path, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                Next

                Dim item2 As ListViewItem
                For Each item2 In Me.list_view_remote.SelectedItems
                    If item2.Tag = "SF4.DELETE.ME" Then Me.list_view_remote.Items.Remove(item2)
                Next
                SendMessage("CLOSEDIALOG")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts an inline edit; the rename itself happens in list_view_remote_AfterLabelEdit.
    ''' </summary>
    Private Sub RenameToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RenameToolStripMenuItem.Click
        If Me.list_view_remote.SelectedItems.Count > 0 Then
            Me.list_view_remote.SelectedItems(0).BeginEdit()
        End If
    End Sub

    ''' <summary>
    ''' Creates a uniquely named folder in the current remote folder, adds a marked row for it and
    ''' starts an edit, so the name the user types is applied through the rename handler.
    ''' </summary>
    Private Sub FolderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderToolStripMenuItem.Click
        Dim _ftp As New LorraVik.FTP.FTPclient(GoApplication.ShopData.GetFTPHostname, _
                                                   GoApplication.ShopData.GetFTPUser, _
                                                   GoApplication.ShopData.GetFTPPwd, _
                                                   GoApplication.ShopData.GetFTPPassive)
        Dim NewFolderName As String = GetNewFolderName()
        ' The folder exists on the server before the user picks a name; the edit then renames it.
        If _ftp.FtpCreateDirectory(Me.list_view_remote.Tag + "/" + NewFolderName) Then
            Dim item As ListViewItem = Nothing
            Me.list_view_remote.SelectedItems.Clear()
            item = Me.list_view_remote.Items.Add(NewFolderName)
            ' This marker makes AfterLabelEdit reload the listing after a successful rename.
            item.Tag = "SF3.NEWFOLDER"
            item.ImageIndex = 0
            item.SubItems.Add("Directory")
            item.SubItems.Add(Now.ToShortDateString)
            item.Selected = True
            Application.DoEvents()
            Me.list_view_remote.EnsureVisible(Me.list_view_remote.Items.Count - 1)

            ' Inline edit works only if LabelEdit is enabled on the remote view.
            item.BeginEdit()
        Else
            SFASK.AskQuestion(_ftp.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub
    ''' <summary>
    ''' Finds a free "New Folder" name in one pass over the remote rows, adding a number on each
    ''' match. With rows "New Folder" then "New Folder1" in that order, the result is "New Folder2".
    ''' </summary>
    Private Function GetNewFolderName() As String
        Dim count As Integer = 0
        Dim _name As String = "New Folder"
        Dim item As ListViewItem
        For Each item In Me.list_view_remote.Items
            If item.Text = _name Then
                count += 1
                _name = "New Folder" & count.ToString
            End If
        Next
        Return _name
    End Function

    Private Sub list_view_remote_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles list_view_remote.ItemSelectionChanged

    End Sub
End Class
