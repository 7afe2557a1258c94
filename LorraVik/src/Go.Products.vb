''' <summary>
''' Keeps a registry of loaded ProductData objects keyed by XML file name, compared without regard
''' to case, and tracks which one is current. GetProduct returns a registered entry or creates one
''' in GetNewProduct, which reuses an empty slot in _Products or grows the array by one.
''' DestroyConnection disposes an entry and empties its slot. FirstProduct guards every walk of the
''' array, and SaveAll and DestroyAll reset it together with the array. SaveAllWithCancel selects
''' each entry's tab in the application's Bar2 before asking its panel to save, and DestroyPanel
''' removes the panel through the shop form before disposing the entry.
''' </summary>
Module GoProducts
    Private _Panels() As ProductPanel
    Private _Products() As Classes.ProductData
    Private _CurrentProduct As Classes.ProductData
    ''' <summary>
    ''' True once an entry has been created; until then _Products may not exist and is never read.
    ''' </summary>
    Private FirstProduct As Boolean = False
    ''' <summary>
    ''' Holds the message of the last failed ProductData creation; most public routines clear it
    ''' first.
    ''' </summary>
    Private ErrorString As String = ""

    Public ReadOnly Property CurrentProduct() As Classes.ProductData
        Get
            Return _CurrentProduct
        End Get
    End Property

    ''' <summary>
    ''' Needs a current product, which GetProduct or IsAvailable sets.
    ''' </summary>
    Public ReadOnly Property CurrentXML() As String
        Get
            Return _CurrentProduct.GetFileName
        End Get
    End Property

    Public ReadOnly Property ErrorMessage() As String
        Get
            Return ErrorString
        End Get
    End Property


#Region "PRODUCT Load and Save"
    Function GetProduct(ByVal _XMLFileName As String, ByRef _Panel As ProductPanel) As Classes.ProductData
        ' _Panel is passed ByRef but never reassigned here. It is attached to the entry the lookup
        ' returned, if any.
        GetProduct = GetProduct(_XMLFileName)
        ' After a failed load, Nothing is returned and the panel stays unattached.
        If GetProduct IsNot Nothing Then GetProduct.SetPanel(_Panel)
    End Function

    Function GetProduct(ByVal _XMLFileName As String) As Classes.ProductData
        ErrorString = ""
        Dim Isload As Boolean = False
        GetProduct = Nothing
        ' First check if we already have opened the Product
        If FirstProduct Then
            ' The loop runs to the end, so if several entries share the name, the last match is
            ' returned and becomes current.
            For Each _tempProduct As Classes.ProductData In _Products
                If _tempProduct IsNot Nothing Then
                    If _tempProduct.GetFileName.ToUpper = _XMLFileName.ToUpper Then
                        GetProduct = _tempProduct
                        _CurrentProduct = _tempProduct
                        Isload = True
                    End If
                End If
            Next
        End If

        If Not Isload Then
            GetProduct = GetNewProduct(_XMLFileName)
        End If
    End Function


    Public Sub SaveAll()
        ErrorString = ""
        If FirstProduct Then
            For Each _tempProduct As Classes.ProductData In _Products
                If _tempProduct IsNot Nothing Then
                    SaveProduct(_tempProduct.GetFileName)
                End If
            Next
        End If
        ' All entries are forgotten without Dispose, so the next GetProduct reloads the file from
        ' disk.
        ReDim _Products(0)
        FirstProduct = False
    End Sub
    ''' <summary>
    ''' Returns False as soon as one panel's ForceSaveProduct declines, leaving later entries
    ''' unsaved; otherwise it returns True. With _closetabs set, each saved entry is disposed. Any
    ''' exception, for example a tab missing from Bar2 or a control that is not a ProductPanel,
    ''' skips that entry.
    ''' </summary>
    Public Function SaveAllWithCancel(ByVal _closetabs As Boolean) As Boolean
        SaveAllWithCancel = True
        ErrorString = ""
        If FirstProduct Then
            For Each _tempProduct As Classes.ProductData In _Products
                If _tempProduct IsNot Nothing Then
                    Try
                        Dim tabItem As DevComponents.DotNetBar.DockContainerItem = CType(GoApplication.DotNetBar.Bars.Item("Bar2").Items.Item(_tempProduct.GetBarName()), DevComponents.DotNetBar.DockContainerItem)
                        tabItem.Visible = True
                        GoApplication.DotNetBar.Bars.Item("Bar2").SelectedDockContainerItem = tabItem
                        Dim _tempPanel As ProductPanel = CType(tabItem.Control, ProductPanel)
                        If _tempPanel.ForceSaveProduct(_closetabs) = False Then
                            Return False
                        Else
                            If _closetabs Then DestroyConnection(_tempProduct.GetFileName)
                        End If
                    Catch ex As Exception

                    End Try
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Saves every entry whose name matches without regard to case; no match means no save.
    ''' </summary>
    Public Sub SaveProduct(ByVal _XMLFileName As String)
        ErrorString = ""
        If FirstProduct Then
            For Each _tempProduct As Classes.ProductData In _Products
                If _tempProduct IsNot Nothing Then
                    If _tempProduct.GetFileName.ToUpper = _XMLFileName.ToUpper Then
                        _tempProduct.Save()
                    End If
                End If
            Next
        End If
    End Sub

    Private Function GetNewProduct(ByVal _XMLFileName As String) As Classes.ProductData
        Dim i, WhereProduct As Integer
        If Not FirstProduct Then
            ' On the first creation the array gets a single slot, index 0.
            ReDim _Products(0)
            WhereProduct = _Products.Length - 1
        Else
            ' Example: with length 3 and slot 1 empty, slot 1 is picked; with all three filled,
            ' i=2 grows the array to length 4 and slot 3 is picked.
            For i = 0 To _Products.Length - 1
                If _Products(i) Is Nothing Then
                    WhereProduct = i
                    Exit For
                Else
                    If i = _Products.Length - 1 Then
                        ReDim Preserve _Products(_Products.Length)
                        WhereProduct = _Products.Length - 1
                    End If
                End If
            Next
        End If

        Try
            _Products(WhereProduct) = New Classes.ProductData(_XMLFileName)
            GetNewProduct = _Products(WhereProduct)
            _CurrentProduct = _Products(WhereProduct)
            FirstProduct = True
        Catch ex As Exception
            ErrorString = ex.Message
            GetNewProduct = Nothing
            DestroyConnection(_XMLFileName)
        End Try
    End Function

    ''' <summary>
    ''' Calls DestroyPanel for each entry, then resets the registry regardless of what was found.
    ''' </summary>
    Public Sub DestroyAll()
        ErrorString = ""
        If FirstProduct Then
            For Each _tmpProduct As Classes.ProductData In _Products
                If _tmpProduct IsNot Nothing Then
                    DestroyPanel(_tmpProduct.GetFileName)
                End If
            Next
        End If
        ReDim _Products(0)
        FirstProduct = False
    End Sub

    ''' <summary>
    ''' The shop form removes the panel first; then the entry is disposed, and ShowLastPanel runs
    ''' with the same name.
    ''' </summary>
    Public Sub DestroyPanel(ByVal _XMLFIle As String)
        GoApplication.Shopform.ProductPanelDestroy(_XMLFIle)
        DestroyConnection(_XMLFIle)
        GoApplication.ShowLastPanel(_XMLFIle)
    End Sub

    ''' <summary>
    ''' i tracks the For Each position so that the array element, not the loop variable, is passed
    ''' ByRef and set to Nothing by DestroyMe.
    ''' </summary>
    Public Sub DestroyConnection(ByVal _XMLFile As String)
        Dim i As Integer = 0
        If FirstProduct Then
            For Each _tmpProduct As Classes.ProductData In _Products
                If _tmpProduct IsNot Nothing Then
                    If _tmpProduct.GetFileName.ToUpper = _XMLFile.ToUpper Then
                        DestroyMe(_Products(i))
                    End If
                End If
                i += 1
            Next
        End If
    End Sub

    Private Sub DestroyMe(ByRef _DestProduct As Classes.ProductData)
        _DestProduct.Dispose()
        _DestProduct = Nothing
    End Sub

    ''' <summary>
    ''' A match also becomes the current product.
    ''' </summary>
    Public Function IsAvailable(ByVal _XMLFILE As String) As Boolean
        IsAvailable = False
        If FirstProduct Then
            For Each _tempProduct As Classes.ProductData In _Products
                If _tempProduct IsNot Nothing Then
                    If _tempProduct.GetFileName.ToUpper = _XMLFILE.ToUpper Then
                        IsAvailable = True
                        _CurrentProduct = _tempProduct
                        Exit For
                    End If
                End If
            Next
        End If
    End Function
#End Region

    ''' <summary>
    ''' Returns the panel attached to the matching entry without changing the current product;
    ''' returns Nothing if the file is not registered.
    ''' </summary>
    Public Function GetPanel(ByVal _xmlfile As String) As ProductPanel
        GetPanel = Nothing
        If FirstProduct Then
            For Each _tempProduct As Classes.ProductData In _Products
                If _tempProduct IsNot Nothing Then
                    If _tempProduct.GetFileName.ToUpper = _xmlfile.ToUpper Then
                        GetPanel = _tempProduct.GetPanel
                        Exit For
                    End If
                End If
            Next
        End If
    End Function
End Module
