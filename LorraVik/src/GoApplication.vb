' Holds the state the whole shop editor shares: the loaded shop, product and category data, the
' main ShopForm with its dock manager, and the tree node in use. Tree edits such as moving a
' product or a category first ask GoCategories to find or load the CategoryData involved. They
' then change that data and finish by calling Shopform.Edit(). Dock tabs for open XML files are
' tracked in _PanelOrder, so closing one can reselect a panel that was opened before it. Many
' members reach Shopform without a check, so it must be assigned before they are used.
Imports LorraVik.Classes
Imports SF4FckEditor
Module GoApplication

#Region "Data Structures"
    Public ShopData As Classes.ShopData
    Public ProductData As Classes.ProductData
    Public CategoryData As Classes.CategoryData
    Public ShopRootNode As TreeNode
    Public InfoData As Classes.InfoData
    Public Shopform As ShopForm
    Public Baseform As SF4BaseForm
    Public Shophelper As ShopHelper
    Public CurrentPanel As Object = Nothing
#End Region
#Region "Containers"
    Public CurrentTab As DevComponents.DotNetBar.DockContainerItem
#End Region
#Region "Pelradex 4 Events to data"
    ''' <summary>
    ''' Backing field for LoadingComplete. It starts True, meaning no load is in progress.
    ''' </summary>
    Public _LoadingComplete As Boolean = True
    ' Property which wraps the WaitCursor method of the shop form
    Public Property LoadingComplete() As Boolean
        Get
            Return _LoadingComplete
        End Get
        Set(ByVal Value As Boolean)
            ' Setting False turns the wait cursor on and setting True turns it off. Any exception
            ' from WaitCursor is ignored, for instance when Shopform is not assigned yet, so the
            ' flag is still stored.
            Try
                Shopform.WaitCursor(Not Value)
            Catch ex As Exception

            End Try
            _LoadingComplete = Value
        End Set
    End Property
    ' Property exposing the DotNetBarManager of the shop form
    Public Property DotNetBar() As DevComponents.DotNetBar.DotNetBarManager
        Get
            ' Reads the manager straight off Shopform, so Shopform must be assigned.
            ' GetCurrentPanel, ShowPanel and GoCategories all reach the Bar2 dock through this
            ' property.
            Return Shopform.DotNetBarManager1
        End Get
        Set(ByVal value As DevComponents.DotNetBar.DotNetBarManager)
            Shopform.DotNetBarManager1 = value
        End Set
    End Property
#End Region
#Region "NoLongerInUse"
    Public LastPublishedProduct As String = ""
    Public LastPublishedCategory As String = ""
    Public LastPublishedInfoPage As String = ""
#End Region
#Region "Internal Shared Variable"
    Public CurrentTreeNode As TreeNode
    Public CurrentTreeNodeX As Integer
    Public CurrentTreeNodeY As Integer
    Public TreeLoading As Boolean = False
    Private _startuppath As String = ""
    Public CurrentForm As String = ""
#End Region
#Region "All Products VB Keyed List"
    Public AllProducts As Classes.Collections.VBKeyedList
#End Region
#Region "NonData Collections"
    Private _PanelOrder As New PelradexLibrary.Collections.KeyedList
#End Region
#Region "Startup Path"
    Public ReadOnly Property StartupPath() As String
        Get
            ' Computed once and then cached. An empty field means it has not been computed yet.
            If _startuppath = "" Then
                Dim _temp As String
                _temp = System.AppDomain.CurrentDomain.BaseDirectory
                ' Removes the last directory separator, which drops the trailing one BaseDirectory
                ' ends with. For example, "C:\App\" becomes "C:\App".
                _temp = _temp.Remove(_temp.LastIndexOf(IO.Path.DirectorySeparatorChar), 1)
                _startuppath = _temp
            End If
            Return _startuppath
        End Get
    End Property
#End Region
#Region "Shop Data"
    Public Function RepopulateShopTree()
        If Shopform IsNot Nothing Then
            ' Does not rebuild the tree here. It enables the form's timer, so the repopulation
            ' happens on that timer's tick. The function returns True in every case.
            Shopform.timerPopulateShopItems.Enabled = True
        End If
        Return True
    End Function
#End Region
#Region "Get Panel"
    Public Function GetCurrentPanel(ByVal _tagname As String)
        ' Each bar this loop passes over is limited to tab docking before its name is tested. Bars
        ' after a match keep their settings, because a match returns at once.
        For Each _bar As DevComponents.DotNetBar.Bar In DotNetBar.Bars
            Try
                _bar.CanDockLeft = False
                _bar.CanDockRight = False
                _bar.CanDockTab = True
                _bar.CanDockTop = False
                _bar.CanDockBottom = False

            Catch ex As Exception
            End Try
            ' On a name match, the first child control called CategoryPanel or ProductPanel is
            ' returned, and CurrentPanel is not updated.
            If _bar.Name = _tagname Then
                For Each _control In CType(_bar, Windows.Forms.Control).Controls
                    If _control.name = "CategoryPanel" Or _control.name = "ProductPanel" Then
                        Return _control
                    End If
                Next
            End If
        Next
        ' With no match, the fallback is the control of the item selected in the Bar2 dock. That
        ' control is also stored in CurrentPanel.
        CurrentPanel = DotNetBar.Bars("Bar2").SelectedDockContainerItem.Control
        Return CurrentPanel
    End Function
#End Region
#Region "RenderFunctions"
    Private Function GenerateTempHTML(ByVal _html As String) As String
        ' The Pelradex4 folder under the temp path must already exist. StreamWriter does not
        ' create folders.
        Dim _path = System.IO.Path.GetTempPath & "Pelradex4\"
        Dim _name As String = ""

        Dim guid As New System.Guid
        ' A fresh GUID name gives each call its own file, so repeated renders never overwrite one
        ' another.
        guid = System.Guid.NewGuid()
        _name = guid.ToString & ".htm"

        Dim objSWriter As New System.IO.StreamWriter(_path & _name)
        objSWriter.WriteLine(_html)
        objSWriter.Close()
        ' Returns the full path so the caller can open the written file.
        Return _path & _name
    End Function
#End Region
#Region "Classes To Global Funtions"
    Public Function ThemeCSS() As String
        ' Both theme paths are rebuilt on every call from the theme ShopData reports at that
        ' moment, so ShopData must be loaded first.
        Return Application.StartupPath & "\themes\" & ShopData.GetTheme() & "\sitestyle.css"
    End Function
    Public Function ThemeXML() As String
        Return Application.StartupPath & "\themes\" & ShopData.GetTheme() & "\styles.xml"
    End Function
    Public Function GetShopTree() As TreeView
        Return Shopform.treeViewMain
    End Function
    ''' <summary>
    ''' The Wrap functions return fixed wrapper names for page regions. The category hotspots (two)
    ''' and product hotspots (three) are numbered from 1.
    ''' </summary>
    Public Function WrapInfo() As String
        Return "body-content-info"
    End Function

    Public Function WrapIndex() As String
        Return "body-indexcontent"
    End Function
    Public Function WrapSearch() As String
        Return "search-message"
    End Function
    Public Function WrapCart() As String
        Return "cart-message"
    End Function
    Public Function WrapCheckout() As String
        Return "checkout-message"
    End Function

    Public Function WrapHeader() As String
        Return "banner-style"
    End Function
    Public Function WrapFooter() As String
        Return "footerline"
    End Function
    Public Function WrapRight() As String
        Return "rightcolumn"
    End Function
    Public Function WrapLeft() As String
        Return "leftcolumn"
    End Function
    Public Function WrapProduct1() As String
        Return "prod-hotspot-1"
    End Function
    Public Function WrapProduct2() As String
        Return "prod-hotspot-2"
    End Function
    Public Function WrapProduct3() As String
        Return "prod-hotspot-3"
    End Function
    Public Function WrapCategory1() As String
        Return "cat-hotspot-1"
    End Function
    Public Function WrapCategory2() As String
        Return "cat-hotspot-2"
    End Function

#End Region

#Region "Class Functions"

    Public Sub AddProductToCategory(ByVal ProductXML As String, ByVal position As Integer, ByVal CategoryXML As String)
        ' GetCategory returns the cached CategoryData or loads the file, so the target category
        ' does not need an open tab.
        Dim _dest As LorraVik.Classes.CategoryData = GoCategories.GetCategory(CategoryXML)
        _dest.AddProduct(ProductXML, position, True)
        Shopform.Edit()
    End Sub
    Public Sub MoveProductToCategory(ByVal ProductXML As String, ByVal position As Integer, ByVal OldCatXml As String, ByVal NewCatXml As String)
        ' Dropping a product onto the category it already belongs to only calls Edit. Nothing is
        ' added or removed.
        If OldCatXml = NewCatXml Then
            Shopform.Edit()
            Return
        End If
        ' A Nothing destination turns the move into a plain removal. The add runs before the
        ' remove: moving p.xml from a.xml to b.xml first inserts it into b.xml at the given
        ' position, then takes it out of a.xml.
        If NewCatXml IsNot Nothing Then
            Dim _new As LorraVik.Classes.CategoryData = GoCategories.GetCategory(NewCatXml)
            _new.AddProduct(ProductXML, position, True)
        End If

        Dim _old As LorraVik.Classes.CategoryData = GoCategories.GetCategory(OldCatXml)
        _old.RemoveProduct(ProductXML, True)

        Shopform.Edit()
    End Sub

    Public Sub MoveCategoryToShop(ByVal CategoryXML As String, ByVal position As Integer, ByVal OldParentXML As String)
        ' The shop is addressed by its own file name. Passing that name as the new parent makes
        ' MoveCategoryToCategory send the insert to ShopData.
        MoveCategoryToCategory(CategoryXML, position, OldParentXML, ShopData.GetFileName(True))
    End Sub
    Public Sub MoveCategoryToCategory(ByVal CategoryXMl As String, ByVal position As Integer, ByVal OldParentXML As String, ByVal NewCategoryXML As String)
        If OldParentXML = NewCategoryXML Then
            Shopform.Edit()
            Return
        End If
        If NewCategoryXML IsNot Nothing Then
            ' Top-level categories live in ShopData rather than in a CategoryData. So whichever
            ' end of the move equals the shop file name is handled by ShopData methods.
            If NewCategoryXML <> ShopData.GetFileName(True) Then
                Dim _new As LorraVik.Classes.CategoryData = GoCategories.GetCategory(NewCategoryXML)
                _new.AddCategory(CategoryXMl, position, True)
            Else
                ShopData.AddNewCategory(CategoryXMl, position, True)
            End If
        End If
        Dim _old As LorraVik.Classes.CategoryData
        If OldParentXML <> ShopData.GetFileName(True) Then
            _old = GoCategories.GetCategory(OldParentXML)
            _old.RemoveCategory(CategoryXMl, True)
        Else
            ShopData.RemoveCategory(CategoryXMl, True)
        End If
        Shopform.Edit()
    End Sub
    Public Sub RemoveProductFromCategory(ByVal ProductXML As String, ByVal CategoryXML As String)
        ' Loads the category if it is not cached, then removes the product and calls Edit, like
        ' the add and move routines above.
        Dim _removeCatData As LorraVik.Classes.CategoryData = GoCategories.GetCategory(CategoryXML)
        _removeCatData.RemoveProduct(ProductXML, True)
        Shopform.Edit()
    End Sub

#End Region
#Region "Panel Managment"
    Public Sub ShowLastPanel(ByVal _XMLFIle As String)
        ' Drops the closing file's own entry first, so the panel reselected is never the one being
        ' closed.
        RemovePanel(_XMLFIle)
        Dim _panel As DevComponents.DotNetBar.DockContainerItem = Nothing
        If _PanelOrder.Keys.Count > 0 Then

            ' The empty loop only walks the values. When it ends, _panel holds the last value
            ' enumerated, and ShowPanel then selects it.
            For Each _panel In _PanelOrder.Values

            Next
            ShowPanel(_panel)
        End If
    End Sub
    Public Sub NewestPanel(ByVal _XMLFIle As String, ByVal _panel As DevComponents.DotNetBar.DockContainerItem)
        ' Removing before adding keeps each file in _PanelOrder at most once and avoids adding a
        ' key that already exists.
        RemovePanel(_XMLFIle)
        _PanelOrder.Add(_XMLFIle, _panel)
    End Sub
    Public Sub RemovePanel(ByVal _XMLFile As String)
        If _PanelOrder.Contains(_XMLFile) Then
            _PanelOrder.Remove(_XMLFile)
        End If
    End Sub
    Public Sub ShowPanel(ByRef _Panel As DevComponents.DotNetBar.DockContainerItem)
        ' A Nothing panel is ignored. Otherwise the panel is made visible and becomes the selected
        ' tab of Bar2.
        If _Panel IsNot Nothing Then
            _Panel.Visible = True
            DotNetBar.Bars("Bar2").SelectedDockContainerItem = _Panel
        End If
    End Sub
#End Region

    'Help functions
    Private NewHelpForm As SFHelp
    Private fromstart As Boolean = False
    Private WithEvents _timer As New Timer
    Public LoadShopThreadFinished As Boolean = False
    Friend Sub OpenHelper(ByVal _fromstart As Boolean)
        fromstart = _fromstart
        ' OpenHelper only arms this polling timer. The help form itself opens from _timer_Tick,
        ' checked once a second.
        _timer.Interval = 1000
        _timer.Start()
    End Sub
    Private Sub _timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timer.Tick
        ' Both Shopform and the flag set when shop loading finishes must be true. Until then each
        ' tick does nothing and the timer keeps running.
        If Shopform IsNot Nothing And LoadShopThreadFinished Then
            _timer.Stop()
            If NewHelpForm Is Nothing Then
                NewHelpForm = New SFHelp
                NewHelpForm.SETUP(Shopform, fromstart)
                ' ShowDialog blocks until the help form closes. The form is then disposed and the
                ' field cleared, so the next request builds a new one.
                NewHelpForm.ShowDialog()
                NewHelpForm.Dispose()
                NewHelpForm = Nothing
            Else
                ' Reached only when a tick runs while a help form is still held. That form is
                ' brought forward instead of opening a second one.
                NewHelpForm.Refresh()
                NewHelpForm.Focus()
            End If
        End If
    End Sub

    Friend Function FindNode(ByVal _name As String) As TreeNode
        ' The search starts from ShopRootNode, so that node must already be set.
        Return LorraVik.Classes.ShopHelper.SearchForNodeByName(GoApplication.ShopRootNode, _name)
    End Function
End Module
