' Keeps a registry of loaded InfoData objects keyed by XML file name, compared without regard to
' case, and tracks which one is current. GetInfo returns a registered entry or creates one through
' GetNewinfo, which reuses a free slot in _Infos or grows the array by one. DestroyConnection
' disposes an entry and empties its slot for reuse. The save and destroy routines walk the same
' array, and SaveAllWithCancel and DestroyPanel also reach into the application's dock bars to
' select or remove each entry's tab. FirstInfo must be True before any routine reads _Infos, and
' SaveAll and DestroyAll reset it together with the array.
Imports LorraVik.Classes

Module GoInfo
    Private _Panels() As InfoPanel
    Private _Infos() As InfoData
    Private _CurrentInfo As InfoData
    ''' <summary>
    ''' Set once the first entry has been created; every routine skips _Infos while it is False,
    ''' because the array may not exist yet.
    ''' </summary>
    Private FirstInfo As Boolean = False
    ''' <summary>
    ''' Cleared at the start of most public routines and filled only when creating an InfoData
    ''' fails, so ErrorMessage reports the last failed load.
    ''' </summary>
    Private ErrorString As String = ""

    ''' <summary>
    ''' Needs a current entry, which GetInfo, GetNewinfo or IsAvailable sets.
    ''' </summary>
    Public ReadOnly Property CurrentXML() As String
        Get
            Return _CurrentInfo.GetFileName
        End Get
    End Property

    Public ReadOnly Property Currentinfo() As InfoData
        Get
            Return _CurrentInfo
        End Get
    End Property
    Public ReadOnly Property ErrorMessage() As String
        Get
            Return ErrorString
        End Get
    End Property

#Region "INFO Load and Save"
    ''' <summary>
    ''' Looks up or loads the file, then attaches the panel to the returned entry; after a failed
    ''' load nothing is attached and Nothing is returned.
    ''' </summary>
    Public Function GetInfo(ByVal _XMLFileName As String, ByVal _Panel As InfoPanel) As InfoData
        GetInfo = GetInfo(_XMLFileName)
        If GetInfo IsNot Nothing Then GetInfo.SetPanel(_Panel)
    End Function

    Public Function GetInfo(ByVal _XMLFileName As String) As InfoData
        ErrorString = ""
        Dim Isload As Boolean = False
        GetInfo = Nothing

        ' First check if we already have opened the Info
        If FirstInfo Then
            ' The loop does not stop at a match, so if several entries share the name, the last
            ' one is returned and becomes current.
            For Each _tempinfo As InfoData In _Infos
                If _tempinfo IsNot Nothing Then
                    If _tempinfo.GetFileName.ToUpper = _XMLFileName.ToUpper Then
                        GetInfo = _tempinfo
                        _CurrentInfo = _tempinfo
                        Isload = True
                    End If
                End If
            Next
        End If

        If Not Isload Then
            GetInfo = GetNewinfo(_XMLFileName)
        End If
    End Function

    Public Sub SaveAll()
        ErrorString = ""
        If FirstInfo Then
            For Each _tempInfo As InfoData In _Infos
                If _tempInfo IsNot Nothing Then
                    Saveinfo(_tempInfo.GetFileName)
                End If
            Next
        End If
        ' Every entry is dropped without Dispose by resetting the array to one empty slot, so the
        ' next GetInfo reloads the file from disk.
        ReDim _Infos(0)
        FirstInfo = False
    End Sub

    Public Sub Saveinfo(ByVal _XMLFileName As String)
        ErrorString = ""
        ' Saves each entry whose name matches without regard to case; an unknown name saves
        ' nothing.
        If FirstInfo Then
            For Each _tempInfo As InfoData In _Infos
                If _tempInfo IsNot Nothing Then
                    If _tempInfo.GetFileName.ToUpper = _XMLFileName.ToUpper Then
                        _tempInfo.Save()
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Selects each entry's tab in Bar2 and asks its panel to force a save. The first panel that
    ''' returns False stops the loop and the function returns False; otherwise it returns True. When
    ''' _closetabs is set, each saved entry is also disposed. Any exception, such as a tab missing
    ''' from Bar2, skips that entry silently.
    ''' </summary>
    Public Function SaveAllWithCancel(ByVal _closetabs As Boolean) As Boolean
        SaveAllWithCancel = True
        ErrorString = ""
        If FirstInfo Then
            For Each _tempInfo As InfoData In _Infos
                If _tempInfo IsNot Nothing Then
                    Try
                        Dim tabItem As DevComponents.DotNetBar.DockContainerItem = CType(GoApplication.DotNetBar.Bars.Item("Bar2").Items.Item(_tempInfo.GetBarName()), DevComponents.DotNetBar.DockContainerItem)
                        tabItem.Visible = True
                        GoApplication.DotNetBar.Bars.Item("Bar2").SelectedDockContainerItem = tabItem
                        Dim _tempPanel As InfoPanel = CType(tabItem.Control, InfoPanel)
                        If _tempPanel.ForceSaveInfo(_closetabs) = False Then
                            Return False
                        Else
                            If _closetabs Then DestroyConnection(_tempInfo.GetFileName)
                        End If
                    Catch ex As Exception

                    End Try
                End If
            Next
        End If
    End Function

    Private Function GetNewinfo(ByVal _XMLFileName As String) As InfoData
        Dim x, xFound As Integer
        If Not FirstInfo Then
            ' On the first load the array gets one slot, index 0.
            ReDim _Infos(0)
            xFound = _Infos.Length - 1
        Else
            ' Example: with two filled slots, x=1 is the last index, so the array grows to three
            ' and index 2 is used; the loop bound was fixed at 1 on entry, so the loop ends there.
            For x = 0 To _Infos.Length - 1
                If _Infos(x) Is Nothing Then
                    xFound = x
                    Exit For
                Else
                    If x = _Infos.Length - 1 Then
                        ReDim Preserve _Infos(_Infos.Length)
                        xFound = _Infos.Length - 1
                    End If
                End If
            Next
        End If

        Try
            _Infos(xFound) = New InfoData(_XMLFileName)
            GetNewinfo = _Infos(xFound)
            _CurrentInfo = _Infos(xFound)
            FirstInfo = True
        Catch ex As Exception
            ErrorString = ex.Message
            GetNewinfo = Nothing
            DestroyConnection(_XMLFileName)
        End Try
    End Function

    Public Sub DestroyPanel(ByVal _XMLFIle As String)
        ' I had to put this here
        ' I immagine that the user has saved the Info container or alt least the .xml file 
        Dim _tempinfo As InfoData = GetInfo(_XMLFIle)
        ' The GetInfo call above loads and registers the file if it is not already open. The tab
        ' named by GetBarName is hidden and removed from Bar2; if that throws, every bar is
        ' searched for one named GetFileName(False), which is hidden and removed instead.
        Try
            GoApplication.DotNetBar.Bars.Item("Bar2").Items.Item(_tempinfo.GetBarName).Visible = False
            GoApplication.DotNetBar.Bars.Item("Bar2").Items.Remove(_tempinfo.GetBarName)
        Catch ex As Exception
            If _tempinfo Is Nothing Then Exit Try
            For Each _bar In GoApplication.DotNetBar.Bars
                If _bar.items IsNot Nothing Then
                    For Each _baritem In _bar.items
                        If _bar.name = _tempinfo.GetFileName(False) Then
                            _bar.visible = False
                            GoApplication.DotNetBar.Bars.Remove(_bar)
                            Exit Try
                        End If
                    Next
                End If
            Next
        End Try
        ' The entry is disposed only after its tab is gone, and ShowLastPanel then receives the
        ' same file name.
        DestroyConnection(_XMLFIle)
        GoApplication.ShowLastPanel(_XMLFIle)
    End Sub

    Public Sub DestroyAll()
        ErrorString = ""
        If FirstInfo Then
            For Each _tmpinfo As InfoData In _Infos
                If _tmpinfo IsNot Nothing Then
                    DestroyPanel(_tmpinfo.GetFileName)
                End If
            Next
        End If
        ' As in SaveAll, the registry is reset whether or not any entry existed.
        ReDim _Infos(0)
        FirstInfo = False
    End Sub

    ''' <summary>
    ''' The index i runs alongside the For Each so that the array element itself can be passed
    ''' ByRef; DestroyMe then sets that slot to Nothing, which frees it for GetNewinfo. Every
    ''' matching entry is disposed.
    ''' </summary>
    Public Sub DestroyConnection(ByVal _XMLFile As String)
        Dim i As Integer = 0
        If FirstInfo Then
            For Each _tmpinfo As InfoData In _Infos
                If _tmpinfo IsNot Nothing Then
                    If _tmpinfo.GetFileName.ToUpper = _XMLFile.ToUpper Then
                        DestroyMe(_Infos(i))
                    End If
                End If
                i += 1
            Next
        End If
    End Sub

    Private Sub DestroyMe(ByRef _Destinfo As InfoData)
        _Destinfo.Dispose()
        _Destinfo = Nothing
    End Sub

    ''' <summary>
    ''' Besides reporting whether the file is registered, a match becomes the current entry.
    ''' </summary>
    Public Function IsAvailable(ByVal _XMLFILE As String) As Boolean
        IsAvailable = False
        If FirstInfo Then
            For Each _tempInfo As InfoData In _Infos
                If _tempInfo IsNot Nothing Then
                    If _tempInfo.GetFileName.ToUpper = _XMLFILE.ToUpper Then
                        IsAvailable = True
                        _CurrentInfo = _tempInfo
                        Exit For
                    End If
                End If
            Next
        End If
    End Function

#End Region

    ''' <summary>
    ''' Unlike IsAvailable, this lookup leaves the current entry unchanged; it returns Nothing when
    ''' the file is not registered.
    ''' </summary>
    Public Function GetPanel(ByVal _xmlfile As String) As InfoPanel
        GetPanel = Nothing
        If FirstInfo Then
            For Each _tempinfo As InfoData In _Infos
                If _tempinfo IsNot Nothing Then
                    If _tempinfo.GetFileName.ToUpper = _xmlfile.ToUpper Then
                        GetPanel = _tempinfo.GetPanel
                        Exit For
                    End If
                End If
            Next
        End If
    End Function
End Module
