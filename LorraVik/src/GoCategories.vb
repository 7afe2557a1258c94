''' <summary>
''' Keeps a cache of open CategoryData objects in a growable array, matched by file name without
''' regard to case. GetCategory returns a cached entry or builds a new one in the first free slot,
''' and a successful lookup or build records it as the current category. Destroying a category
''' disposes it and sets its array slot to Nothing, so the slot can be reused. SaveAll and
''' DestroyAll reset the whole cache. FirstCategory tells whether the array holds anything yet, and
''' while it is False every lookup skips the array.
''' </summary>
Module GoCategories
#Region "Section: Classes"
    'exposed Data Classes
    Private _categories() As Classes.CategoryData
    Private _CurrentCategory As Classes.CategoryData

#End Region
#Region "Section: Catagory Management"
    Public ReadOnly Property CurrentXML() As String
        Get
            ' A category must have been looked up or created first, because _CurrentCategory
            ' starts as Nothing.
            Return _CurrentCategory.GetFileName(True)
        End Get
    End Property
    Public ReadOnly Property CurrentCategory() As Classes.CategoryData
        Get
            Return _CurrentCategory
        End Get
    End Property

    ''' <summary>
    ''' False until the first category is created, and False again after SaveAll or DestroyAll.
    ''' </summary>
    Private FirstCategory As Boolean = False
    'Catagory managment functions
    'they can help you manage issues realted to funtions of 
    'catagoryData class as they have Direct Acess to CategoryData
    Public ReadOnly Property ErrorMessage() As String
        Get
            Return ErrorString
        End Get
    End Property
    ''' <summary>
    ''' Cleared by the lookup, save and destroy-all methods. Only a failed CategoryData construction
    ''' in GetNewCategory fills it.
    ''' </summary>
    Private ErrorString As String = ""
    Public Function GetCategory(ByVal _XMLFileName As String, ByVal _Panel As LorraVik.CategoryPanel) As Classes.CategoryData
        Dim _Newcategorydata As Classes.CategoryData = GetCategory(_XMLFileName)
        If _Newcategorydata IsNot Nothing Then
            ' The panel is attached whether the category was cached or freshly loaded. A failed
            ' load returns Nothing, and no panel is set.
            _Newcategorydata.SetPanel(_Panel)
        End If
        Return _Newcategorydata
    End Function
    Public Function GetCategory(ByVal _XMLFileName As String) As Classes.CategoryData
        ErrorString = ""
        Dim _blnFoundXML As Boolean = False
        Dim _matchedCat As Classes.CategoryData = Nothing
        If FirstCategory = True Then
            'use first load problem
            For Each _catdata As Classes.CategoryData In _categories
                If _catdata IsNot Nothing Then
                    ' Names are compared in upper case, so "Cat.xml" and "CAT.XML" find the same
                    ' entry. The loop does not stop at a match, so if two entries share a name the
                    ' later one is returned and becomes current.
                    If _catdata.GetFileName(True).ToUpper = _XMLFileName.ToUpper Then
                        _matchedCat = _catdata
                        _CurrentCategory = _catdata

                        _blnFoundXML = True
                    End If
                End If
            Next
        End If

        'if category data is not found
        'load new category data
        If _blnFoundXML = False Then
            ' A miss loads the file as a new CategoryData, including every call made while the
            ' array is empty. This can return Nothing, with the reason left in ErrorMessage.
            _matchedCat = GetNewCategory(_XMLFileName)
        End If
        Return _matchedCat
    End Function

    'save functions
    'it helps you save catagory/all catagories
    Public Sub SaveAll()
        ErrorString = ""
        If FirstCategory = True Then
            'use first load problem
            For Each _catdata As Classes.CategoryData In _categories
                If _catdata IsNot Nothing Then
                    SaveCategory(_catdata.GetFileName(True))
                End If
            Next
        End If

        ' Afterwards the cache is reset to a single empty slot, so the next GetCategory loads from
        ' file again.
        ReDim _categories(0)
        FirstCategory = False
    End Sub
    Public Sub SaveCategory(ByVal _XMLFileName As String)
        ErrorString = ""
        If FirstCategory = True Then
            'use first load problem
            For Each _catdata As Classes.CategoryData In _categories
                If _catdata IsNot Nothing Then
                    If _catdata.GetFileName(True).ToUpper = _XMLFileName.ToUpper Then
                        ' Saves every cached entry with that name, compared without regard to
                        ' case.
                        _catdata.Save()
                    End If
                End If
            Next
        End If
    End Sub
    Public Function SaveAllWithCancel(ByVal _closetabs As Boolean) As Boolean
        Dim _finished As Boolean = True
        ErrorString = ""
        If FirstCategory = True Then
            'use first load problem
            For Each _catdata As Classes.CategoryData In _categories
                If _catdata IsNot Nothing Then
                    ' Any error skips that category and the loop goes on, for example a missing
                    ' tab or a control that is not a CategoryPanel.
                    Try
                        ' Each category's tab is found in Bar2 by its bar name and selected, so
                        ' its panel is the one shown while ForceSaveCategory runs.
                        Dim _tabitem As DevComponents.DotNetBar.DockContainerItem = CType(GoApplication.DotNetBar.Bars("Bar2").Items(_catdata.GetBarName), DevComponents.DotNetBar.DockContainerItem)
                        _tabitem.Visible = True
                        GoApplication.DotNetBar.Bars("Bar2").SelectedDockContainerItem = _tabitem
                        Dim _catpanel As CategoryPanel = CType(_tabitem.Control, CategoryPanel)
                        ' A False result stops at once and returns False, leaving later categories
                        ' unsaved. When _closetabs is True, each saved category is also disposed
                        ' and its slot freed.
                        If _catpanel.ForceSaveCategory(_closetabs) = False Then
                            Return False
                        Else
                            If _closetabs = True Then
                                DestroyConnection(_catdata.GetFileName(True))
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                End If
            Next
        End If
        Return _finished
    End Function
    Private Function GetNewCategory(ByVal _XMLFileName As String) As Classes.CategoryData

        Dim _OpenArraySpace As Integer
        If FirstCategory = False Then
            ' On first use the array gets one slot, so the new entry goes at index 0.
            ReDim _categories(0)
            _OpenArraySpace = _categories.Length - 1
        Else
            ' The For limit is read only once, so growing the array on the last pass does not
            ' extend the loop.
            For i = 0 To _categories.Length - 1
                If _categories(i) Is Nothing Then
                    _OpenArraySpace = i
                    Exit For
                End If
                If i = _categories.Length - 1 Then
                    ' ReDim Preserve with an upper bound equal to the old length adds exactly one
                    ' slot. For example, a full array of length 3 grows to length 4, and the new
                    ' entry goes at index 3.
                    ReDim Preserve _categories(_categories.Length)
                    _OpenArraySpace = _categories.Length - 1
                End If
            Next
        End If
        Try
            ' If the constructor throws, the slot stays Nothing and FirstCategory keeps its old
            ' value. So a failed first load leaves the cache still marked empty.
            _categories(_OpenArraySpace) = New Classes.CategoryData(_XMLFileName)
            Dim _newcategory As Classes.CategoryData = _categories(_OpenArraySpace)
            _CurrentCategory = _categories(_OpenArraySpace)
            FirstCategory = True
            Return _newcategory
        Catch ex As Exception
            ErrorString = ex.Message
            ' Also disposes any cached entry with the same name, so the failed file leaves nothing
            ' in the cache.
            DestroyConnection(_XMLFileName)
            Return Nothing
        End Try
    End Function
    'destroy functions
    'they perform the core role of your controll.
    'they destroy your catagorys and panels when your done with them
    Public Sub DestroyAll()
        ErrorString = ""
        If FirstCategory = True Then
            'use first load problem
            For Each _catdata As Classes.CategoryData In _categories
                If _catdata IsNot Nothing Then
                    ' DestroyPanel removes each entry's tab and disposes the entry, and then the
                    ' array is reset below.
                    DestroyPanel(_catdata.GetFileName(True))
                End If
            Next
        End If
        ReDim _categories(0)
        FirstCategory = False

    End Sub
    Public Sub DestroyPanel(ByVal _XMLFIle As String)
        ' GetCategory loads the category if it is not cached, so its bar name is known. Either
        ' way, DestroyConnection below disposes it.
        Dim _categoryData As Classes.CategoryData = GetCategory(_XMLFIle)
        Try
            ' Normally the tab item is hidden and removed from Bar2. If that throws, the catch
            ' instead searches every bar that has items for one named after the category, then
            ' hides and removes that bar.
            GoApplication.DotNetBar.Bars("Bar2").Items(_categoryData.GetBarName).Visible = False
            GoApplication.DotNetBar.Bars("Bar2").Items.Remove(_categoryData.GetBarName)
        Catch ex As Exception
            If _categoryData Is Nothing Then Exit Try
            For Each _bar In GoApplication.DotNetBar.Bars
                If _bar.items IsNot Nothing Then
                    For Each _item In _bar.items
                        If _bar.name = _categoryData.GetBarName Then
                            _bar.visible = False
                            GoApplication.DotNetBar.Bars.Remove(_bar)
                            Exit Try
                        End If
                    Next
                End If
            Next
        End Try

        DestroyConnection(_XMLFIle)
        ' Finally, the closed file's entry is dropped from the panel order and the last remaining
        ' panel is reselected.
        GoApplication.ShowLastPanel(_XMLFIle)
    End Sub
    Public Sub DestroyConnection(ByVal _XMLFile As String)
        Dim _counter As Integer = 0
        If FirstCategory = True Then
            'use first load problem

            For Each _catdata As Classes.CategoryData In _categories
                If _catdata IsNot Nothing AndAlso _catdata.GetFileName(True).ToUpper = _XMLFile.ToUpper Then
                    DestroyMe(_categories(_counter))
                End If
                _counter += 1
            Next
        End If
    End Sub
    Private Sub DestroyMe(ByRef _DestCategory As Classes.CategoryData)
        _DestCategory.Dispose()

        ' Clearing the ByRef slot marks it free for GetNewCategory to reuse.
        _DestCategory = Nothing
    End Sub
    Public Function IsAvailable(ByVal _XMLFILE As String) As Boolean
        Dim _result As Boolean = False
        If FirstCategory = True Then
            'use first load problem
            For Each _catdata As Classes.CategoryData In _categories
                If _catdata IsNot Nothing AndAlso _catdata.GetFileName(True).ToUpper = _XMLFILE.ToUpper Then
                    _result = True
                    ' Besides reporting whether the file is cached, a hit makes that entry the
                    ' current category.
                    _CurrentCategory = _catdata
                    Exit For
                End If
            Next
        End If
        Return _result
    End Function
    Public Function GetPanel(ByVal _xmlfile As String) As LorraVik.CategoryPanel
        Dim _pnl As LorraVik.CategoryPanel = Nothing
        If FirstCategory = True Then
            For Each _catdata As Classes.CategoryData In _categories
                If _catdata IsNot Nothing AndAlso _catdata.GetFileName(True).ToUpper = _xmlfile.ToUpper Then
                    ' Unlike IsAvailable, this leaves the current category unchanged, and it
                    ' returns Nothing when the file is not cached.
                    _pnl = _catdata.GetPanel
                    Exit For
                End If
            Next
        End If
        Return _pnl
    End Function
#End Region

End Module
