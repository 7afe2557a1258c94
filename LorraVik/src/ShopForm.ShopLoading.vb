' Loads a shop file into the shop editor form and keeps its captions, trees and recent-shop
' buttons in step. LoadShop first lets TidyShop and AskSave save or discard the open products,
' categories and info pages. LoadShopThread then reads a new ShopData into GoApplication and fills
' the settings tabs, and a timer enabled beforehand rebuilds the main and links trees on a later
' tick. Sf4firstLoad is shared state: while it is set, TidyShop asks nothing, shop details are
' captured and zone changes skip saving. SetAllTags and SetTag push captions recursively through
' controls and sub-items, skipping any object that lacks them.
Imports SF4Library
Imports SF4Library.Validator
Imports LorraVik.Classes

Partial Public Class ShopForm
    Inherits SF4BaseForm

    ''' <summary>
    ''' Sets captions across the form: each control under Controls goes through SetTag, and the two
    ''' dock items and every item of ContextMenuStrip1 and TreeMenu are handled separately. A
    ''' failure on one control is swallowed so the rest still get captions. The name argument
    ''' reaches SetTag, but the SetText calls themselves use fixed arguments.
    ''' </summary>
    Public Sub SetAllTags(ByVal name As String)
        Dim a
        For Each a In Controls
            Try
                SetTag(a, name)
            Catch ex As Exception
            End Try
        Next
        Sf4Reflection.SetText(DockTree, "Text", "Fred", "Shop")
        Sf4Reflection.SetText(DockPublish2, "Text", "Fred", "Shop")
        For Each item As ToolStripItem In ContextMenuStrip1.Items.Cast(Of ToolStripItem).Concat(TreeMenu.Items.Cast(Of ToolStripItem))
            Sf4Reflection.SetText(item, "Text", "Fred", "Shop")
        Next
    End Sub

    ''' <summary>
    ''' A language chosen in the ribbon: SF4BaseForm.ComboBoxItem1_Click has loaded its files, and the captions follow.
    ''' </summary>
    Private Sub ComboBoxItem1_LanguageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxItem1.Click
        ' Re-applies captions to the controls, the dock items and both menus.
        SetAllTags("")
    End Sub

    ''' <summary>
    ''' Late-bound recursion, with each of the three steps in its own Try. An object with no Text,
    ''' controls or subitems member skips that step, and the walk continues into the members it does
    ''' have, so children are reached through both controls and subitems.
    ''' </summary>
    Private Sub SetTag(ByRef obj As Object, ByVal name As String)
        Try
            Sf4Reflection.SetText(obj, "Text", "Fred", "Shop")
        Catch excep As Exception
        End Try
        Try
            Dim c
            For Each c In obj.controls
                SetTag(c, name)
            Next
        Catch ex As Exception
        End Try
        Try
            Dim s
            For Each s In obj.subitems
                SetTag(s, name)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Try to tidy and keep as many open categories and products as possible... 
    ''' also changes the treenode collection
    ''' </summary>
    ''' <param name="_shXmlFile">The file to load</param>
    ''' <remarks></remarks>
    Friend Sub LoadShop(ByVal _shXmlFile As String)
        ' Open work is saved or closed before currentXmlFile points at the new shop. A Cancel
        ' keeps the open shop.
        If Not TidyShop() Then Exit Sub

        ' LoadShopThread builds ShopData from this value, and the timer tick reads it again to
        ' record the last loaded shop.
        currentXmlFile = _shXmlFile

        ' The counters show zero until the timer tick has rebuilt the tree and counted its
        ' contents.
        labelNumCatsValue.Text = "0"
        labelNumProdsValue.Text = "0"

        ' The please-wait form stays open until timerPopulateShopItems_Tick closes it after the
        ' trees are filled.
        infoform = New Dialogs.InfoForm("Please Wait", "", Me)
        infoform.Show()
        infoform.BringToFront()
        ' Enabled before loading so that the tree rebuild runs on a later tick; the tick disables
        ' the timer again, so it runs once per load.
        timerPopulateShopItems.Enabled = True

        ' Called directly on the current thread; the tree is filled in the timer tick, not here.
        LoadShopThread()
    End Sub


    Private Sub LoadShopThread()
        GoApplication.LoadShopThreadFinished = False

        ' Every load replaces GoApplication.ShopData, which the rest of this method and the timer
        ' tick read.
        GoApplication.ShopData = New ShopData(currentXmlFile)

        CurrentShopName = GoApplication.ShopData.GetName
        CurrentShopPath = GoApplication.ShopData.GetFileName(True)
        ' An empty shop name is treated as a failed load: EnableShop(False) is called and none of
        ' the settings below are filled.
        If GoApplication.ShopData.GetName = "" Then
            EnableShop(False)
            Exit Sub
        Else
            EnableShop(True)
        End If
        ' Keeps everything up to and including the last backslash, so "C:\shops\demo\shop.xml"
        ' becomes "C:\shops\demo\". A name with no backslash gives an empty path, because -1 + 1 =
        ' 0.
        CurrentShopPath = CurrentShopPath.Substring(0, CurrentShopPath.LastIndexOf("\") + 1)

        ' The window caption is the localised form name, a dash and the shop name; ShowMeOnTheTop
        ' later finds the window by this exact caption.
        Me.ThreadSet(Me, "Text", _
        languageClass.GetXmlNodeText("/language", "shop", "form_name") & " - " & GoApplication.ShopData.GetName)
        Me.ThreadSet(labelShopTitle, "Text", GoApplication.ShopData.GetName)
        Me.ThreadSet(treeViewMain, "ImageList", MainImageList)

        SetHostname(GoApplication.ShopData.GetFTPHostname)
        SetUsername(GoApplication.ShopData.GetFTPUser)
        SetPwd(GoApplication.ShopData.GetFTPPwd)
        SetPort(GoApplication.ShopData.GetFTPPort)
        SetPath(GoApplication.ShopData.GetFTPPath)
        SetPasv(GoApplication.ShopData.GetFTPPassive)

        textWebAddress.Text = GoApplication.ShopData.webaddress

        ' Picks the theme button whose Tag is the full theme folder path and runs its mouse-down
        ' handler as if it had been clicked. If no button matches, the theme selection is left as
        ' it was.
        For Each item As DevComponents.DotNetBar.ButtonItem In GalleryContainerThemes.SubItems
            If item.Tag = GoApplication.StartupPath & "\themes\" & GoApplication.ShopData.GetTheme() Then
                ThemeButtonMouseDown(item, Nothing)
                Exit For
            End If
        Next

        Dim str As String
        Dim listItem As ListViewItem = Nothing
        Dim Tax As String

        str = ""

        Me.ThreadSet(Me.text_name, "Text", GoApplication.ShopData.GetName)
        ' Maps the currency code to a symbol: 1 is the pound sign, 2 the euro sign and 3 no
        ' symbol. Any other value, including 0, shows the dollar sign.
        If GoApplication.ShopData.GetCurrency = 2 Then
            Me.ThreadSet(Me.combo_currency, "Text", "€")
        ElseIf GoApplication.ShopData.GetCurrency = 1 Then
            Me.ThreadSet(Me.combo_currency, "Text", "£")
        ElseIf GoApplication.ShopData.GetCurrency = 3 Then
            Me.ThreadSet(Me.combo_currency, "Text", "No currency symbol")
        Else
            Me.ThreadSet(Me.combo_currency, "Text", "$")
        End If
        ' Selects the list entry that matches the text just set, read back from
        ' combo_currency.Text.
        Me.ThreadSet(Me.combo_currency, "SelectedItem", Me.combo_currency.Text)
        Me.ThreadSet(Me.text_metatitle, "Text", GoApplication.ShopData.GetMetaTitle)
        Me.ThreadSet(Me.text_metadescription, "Text", GoApplication.ShopData.GetMetadescription)
        Me.ThreadSet(Me.text_keywords, "Text", GoApplication.ShopData.GetKeywords)

        listItem = Nothing

        ' Tax rates
        Me.list_tax.Items.Clear()
        Me.combo_shipping_tax.Items.Clear()

        Tax = ""

        ' For each tax entry the key is the rate name and the value is the percentage, formatted
        ' to two places with a percent sign. The name also goes into the shipping tax combo, so
        ' both lists hold the same names in the same order.
        For Each de As DictionaryEntry In GoApplication.ShopData.GetTaxList

            listItem = New ListViewItem(de.Key.ToString)
            Tax = de.Value.ToString
            Tax = ShopHelper.Decimalise2Places(Tax)
            Me.combo_shipping_tax.Items.Add(de.Key.ToString)
            listItem.SubItems.Add(Tax & "%")
            Me.list_tax.Items.Add(listItem)

        Next

        ' The first rate is selected and the mouse-up handler is called directly, so the form
        ' reacts as if the row had been clicked. With no rates, edit and delete stay disabled.
        If Me.list_tax.Items.Count > 0 Then
            Me.list_tax.Items(0).Selected = True
            Me.list_tax.Items(0).EnsureVisible()
            button_tax_edit.Enabled = True
            button_tax_delete.Enabled = True

            list_tax_MouseUp1(Nothing, Nothing)
        Else
            button_tax_edit.Enabled = False
            button_tax_delete.Enabled = False
        End If

        str = GoApplication.ShopData.GetShippingPolicy
        ' "perweight" and unknown values change no radio button, so the button checked for the
        ' previous shop stays checked. The other policies check their button and run its handler
        ' directly.
        Select Case str
            Case "perweight"
            Case "peritem"
                radioPerItem.Checked = True
                radioPerItem_CheckedChanged(Nothing, Nothing)
            Case "perpercent"
                radioPercent.Checked = True
                radioPercent_CheckedChanged(Nothing, Nothing)
            Case "perbasket"
                radioPerCart.Checked = True
                radioPerCart_CheckedChanged(Nothing, Nothing)
        End Select

        Me.list_zones.Items.Clear()

        Dim countryZones As ArrayList = GoApplication.ShopData.getZoneDetails
        Dim zone As ZoneDetails = Nothing
        Dim i As Integer

        ' Each zone row holds the title, the fixed price, the percent rate with a percent sign and
        ' the per-basket charge, each formatted to two places.
        For i = 0 To countryZones.Count - 1

            zone = CType(countryZones(i), ZoneDetails)

            listItem = New ListViewItem(zone.getTitle)
            listItem.SubItems.Add(ShopHelper.Decimalise2Places(zone.getFixedPrice().ToString))
            listItem.SubItems.Add(ShopHelper.Decimalise2Places(zone.getPercentRate().ToString) & "%")
            listItem.SubItems.Add(ShopHelper.Decimalise2Places(zone.getPerBasket().ToString))

            Me.list_zones.Items.Add(listItem)
        Next
        zone = Nothing
        listItem = Nothing

        If countryZones.Count > 0 Then
            Dim firstLoad As Boolean
            ' Sf4firstLoad is forced on while the first zone loads and then put back, so code
            ' gated on it treats this as an initial load. changeZone, for instance, skips
            ' saveZoneDetails while it is set.
            firstLoad = Sf4firstLoad
            Sf4firstLoad = True
            LoadZone(0)
            Sf4firstLoad = firstLoad
            Me.button_zone_edit.Enabled = True
            Me.button_zone_delete.Enabled = True

            Me.list_zones.Items(0).Selected = True
            Me.list_zones.Items(0).EnsureVisible()
        End If

        ' Option icons start at image 16 and step up by one, capped at the image count: with 18
        ' images, four options get 16, 17, 18 and 18.
        Dim imgIndex As Integer = 16

        ' ListView.Clear removes the list's columns as well as its items.
        Me.listOptions.Clear()
        For Each opt As String In GoApplication.ShopData.GetOptions
            Me.listOptions.Items.Add(New ListViewItem(opt, imgIndex))
            imgIndex += 1
            If imgIndex > Me.MainImageList.Images.Count Then imgIndex = Me.MainImageList.Images.Count
        Next

        If Me.listOptions.Items.Count > 0 Then
            Me.buttonOptionItemAdd.Enabled = True

            Me.listOptions.Items(0).Selected = True
            Me.listOptions.Items(0).EnsureVisible()
        Else
            Me.buttonOptionItemAdd.Enabled = False
        End If

        Me.list_chosen_links_main_form.Items.Clear()

        Dim linkSubItem As ListViewItem.ListViewSubItem

        ' A failure while reading links ends the loop silently, and the links already added stay
        ' in the list.
        Try
            For Each entry As DictionaryEntry In GoApplication.ShopData.GetLinks()
                listItem = New ListViewItem(entry.Key.ToString)
                listItem.Tag = entry.Value
                linkSubItem = New ListViewItem.ListViewSubItem(listItem, listItem.Tag.ToString)
                listItem.SubItems.Add(linkSubItem)
                ' The home link is shown as index.html whatever its stored value, while Tag still
                ' keeps that value.
                If listItem.Text.Equals("home") Then
                    listItem.SubItems(1).Text = "index.html"
                End If
                Me.list_chosen_links_main_form.Items.Add(listItem)
            Next
        Catch ex As Exception
        End Try

        ' NumericUpDown throws when a value falls outside its Minimum and Maximum, and nothing
        ' here catches it.
        Me.up_down_thumbx.Value = GoApplication.ShopData.GetThumbx
        Me.up_down_thumby.Value = GoApplication.ShopData.GetThumby

        ' Only "X" selects width; any other aspect value, including empty, selects height.
        If GoApplication.ShopData.GetThumbAspect = "X" Then
            Me.RadioimageWidth.Checked = True
            Me.Radimageheight.Checked = False
        Else
            Me.RadioimageWidth.Checked = False
            Me.Radimageheight.Checked = True
        End If

        Me.txtdefaultimagepath.Text = GoApplication.ShopData.GetDefaultImagePath
        ' shopDetails is built only while Sf4firstLoad is set, with HTML line breaks between the
        ' fields.
        If Sf4firstLoad Then
            shopDetails = "Shop Name    = " & GoApplication.ShopData.GetName & "<BR>" & _
             "Full Name    = " & GoApplication.ShopData.GetFullname & "<BR>" & _
             "Company Name = " & GoApplication.ShopData.GetCompanyName & "<BR>" & _
             "Telephone    = " & GoApplication.ShopData.GetTelephone & "<BR>"
            Sf4firstLoad = False
        End If

        SetOptionControls()

        GoApplication.RepopulateShopTree()

        DotNetBarManager1.Bars("Bar5").SelectedDockContainerItem = DockTree

        DotNetBarManager1.Bars("Bar2").SelectedDockContainerItem = DockMain

        Me.txtShopId.Text = GoApplication.ShopData.GetShopId
        Me.txtShopIdPassword.Text = GoApplication.ShopData.GetOrderServerPassword

        SetStatus(0)

        ShopHelper.ShowHelp()
        ' Cleared at the end of every successful load, so later loads go through TidyShop's save
        ' prompt.
        Sf4firstLoad = False
    End Sub

    ''' <summary>
    ''' Try to tidy and keep as many open categories and products as possible...
    ''' </summary>
    ''' <returns>Return of Cancel from AskSave</returns>
    ''' <remarks></remarks>
    Private Function TidyShop() As Boolean
        ' On the first load there is no open work, so nothing is asked or destroyed.
        If Sf4firstLoad Then Return True

        ' Open products, categories and info pages are destroyed only when AskSave returns True. A
        ' Cancel leaves them open and makes LoadShop keep the current shop.
        TidyShop = AskSave(True)

        If TidyShop Then
            GoProducts.DestroyAll()
            GoCategories.DestroyAll()
            GoInfo.DestroyAll()
        End If
    End Function

    ''' <summary>
    ''' Remember to save
    ''' </summary>
    ''' <param name="_closetabs"></param>
    ''' <returns>the dialog result</returns>
    ''' <remarks></remarks>
    Private Function AskSave(ByVal _closetabs As Boolean) As Boolean
        AskSave = True

        ' Products, then categories, then info pages each get their own save prompt; a False from
        ' any step skips the later ones.
        AskSave = GoProducts.SaveAllWithCancel(_closetabs)

        If AskSave Then
            AskSave = GoCategories.SaveAllWithCancel(_closetabs)
        End If
        If AskSave Then
            AskSave = GoInfo.SaveAllWithCancel(_closetabs)
        End If
        ' The shop-level prompt is skipped in viewing mode. Yes saves all three collections and
        ' the form, No returns True without saving, and Cancel returns False.
        If AskSave AndAlso Not IsViewing() Then
            Select Case SFASK.AskQuestion("Save Shop ?", "Save ?", MessageBoxButtons.YesNoCancel)
                Case Windows.Forms.DialogResult.Yes
                    GoProducts.SaveAll()
                    GoCategories.SaveAll()
                    GoInfo.SaveAll()
                    SaveForm()
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Cancel
                    AskSave = False
            End Select
        End If
    End Function

    ''' <summary>
    ''' populates all available categories and products in the links tree in teh devcomponents bar at far right
    ''' used to populate categories into the combobox
    ''' </summary>
    ''' <remarks>starts the timer that actually repopulates</remarks>
    Private Sub Repopulate_Links()
        ' The links are repopulated on the timer's next tick, not here.
        timerPopulateShopItems.Start()
    End Sub

    Private Sub timerPopulateShopItems_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerPopulateShopItems.Tick
        ' Exits before the timer is disabled, so it keeps ticking until a ShopData exists.
        If GoApplication.ShopData Is Nothing Then Exit Sub

        ' The persisted expand value is converted to Boolean by late binding.
        Dim expandShop As Boolean = GetXml.GetXmlNodeValue(ShopHelper.PersistFile, "/persist/expand_shop")
        ' The selected node's full path is kept so the same node can be selected again after the
        ' rebuild.
        Dim selectedNode As TreeNode = treeViewMain.SelectedNode
        Dim path As String = ""
        If selectedNode IsNot Nothing Then
            path = selectedNode.FullPath
        End If

        ' TreeLoading stays True while the tree is rebuilt and expanded, and is cleared just
        ' before the old selection is restored.
        GoApplication.TreeLoading = True

        GoApplication.Shopform = Me

        timerPopulateShopItems.Enabled = False
        ' BeginUpdate and EndUpdate suppress redrawing while both trees are refilled.
        treeViewMain.BeginUpdate()
        treeviewlinks.BeginUpdate()

        GoApplication.Shophelper.PopulateTreeView(treeViewMain, GoApplication.ShopData, infoform, expandShop, infoPages)

        treeviewlinks.Nodes.Clear()
        ' TreeNode.Clone copies the root with its whole subtree, so the links tree gets its own
        ' nodes. This relies on PopulateTreeView leaving at least one root node.
        treeviewlinks.Nodes.Add(CType(treeViewMain.Nodes(0).Clone, TreeNode))

        treeviewlinks.SelectedNode = treeviewlinks.Nodes(0)
        treeviewlinks.SelectedNode.EnsureVisible()

        treeViewMain.SelectedNode = treeViewMain.Nodes(0)
        treeViewMain.SelectedNode.EnsureVisible()

        treeViewMain.EndUpdate()
        treeviewlinks.EndUpdate()

        labelNumCatsValue.Text = GoApplication.Shophelper.GetNumOfCategories().ToString
        labelNumProdsValue.Text = GoApplication.Shophelper.GetNumOfProducts(treeViewMain).ToString


        'Add last shop to list
        GlobalSettingsData.SetLastLoadedShop(currentXmlFile)

        'Set shop startpages
        If ButtonPrevious1.Text.Equals(GoApplication.ShopData.GetName()) Then
        ElseIf ButtonPrevious2.Text.Equals(GoApplication.ShopData.GetName()) Then
            ' The four recent-shop buttons form a most-recent-first list matched by shop name. A
            ' shop already in slot 1 changes nothing. A shop found in slot k moves to slot 1 and
            ' slots 1 to k-1 shift down, so A, B, C, D with C loaded becomes C, A, B, D.
            ButtonPrevious2.Tag = ButtonPrevious1.Tag
            ButtonPrevious2.Text = ButtonPrevious1.Text
            ButtonPrevious1.Tag = GoApplication.ShopData.GetFileName(True)
            ButtonPrevious1.Text = GoApplication.ShopData.GetName()
        ElseIf ButtonPrevious3.Text.Equals(GoApplication.ShopData.GetName()) Then
            ButtonPrevious3.Tag = ButtonPrevious2.Tag
            ButtonPrevious3.Text = ButtonPrevious2.Text
            ButtonPrevious2.Tag = ButtonPrevious1.Tag
            ButtonPrevious2.Text = ButtonPrevious1.Text
            ButtonPrevious1.Tag = GoApplication.ShopData.GetFileName(True)
            ButtonPrevious1.Text = GoApplication.ShopData.GetName()
        ElseIf ButtonPrevious4.Text.Equals(GoApplication.ShopData.GetName()) Then
            ButtonPrevious4.Tag = ButtonPrevious3.Tag
            ButtonPrevious4.Text = ButtonPrevious3.Text
            ButtonPrevious3.Tag = ButtonPrevious2.Tag
            ButtonPrevious3.Text = ButtonPrevious2.Text
            ButtonPrevious2.Tag = ButtonPrevious1.Tag
            ButtonPrevious2.Text = ButtonPrevious1.Text
            ButtonPrevious1.Tag = GoApplication.ShopData.GetFileName(True)
            ButtonPrevious1.Text = GoApplication.ShopData.GetName()
        ElseIf ButtonPrevious1.Tag.Equals("") Then
            ' With no name match, the shop takes the first slot whose Tag is empty; the earlier
            ' slots shift down and the newly used button is made visible.
            ButtonPrevious1.Tag = GoApplication.ShopData.GetFileName(True)
            ButtonPrevious1.Text = GoApplication.ShopData.GetName()
            ButtonPrevious1.Visible = True
        ElseIf ButtonPrevious2.Tag.Equals("") Then
            ButtonPrevious2.Tag = ButtonPrevious1.Tag
            ButtonPrevious2.Text = ButtonPrevious1.Text
            ButtonPrevious2.Visible = True
            ButtonPrevious1.Tag = GoApplication.ShopData.GetFileName(True)
            ButtonPrevious1.Text = GoApplication.ShopData.GetName()
        ElseIf ButtonPrevious3.Tag.Equals("") Then
            ButtonPrevious3.Tag = ButtonPrevious2.Tag
            ButtonPrevious3.Text = ButtonPrevious2.Text
            ButtonPrevious3.Visible = True
            ButtonPrevious2.Tag = ButtonPrevious1.Tag
            ButtonPrevious2.Text = ButtonPrevious1.Text
            ButtonPrevious1.Tag = GoApplication.ShopData.GetFileName(True)
            ButtonPrevious1.Text = GoApplication.ShopData.GetName()
        ElseIf ButtonPrevious4.Tag.Equals("") Then
            ButtonPrevious4.Tag = ButtonPrevious3.Tag
            ButtonPrevious4.Text = ButtonPrevious3.Text
            ButtonPrevious4.Visible = True
            ButtonPrevious3.Tag = ButtonPrevious2.Tag
            ButtonPrevious3.Text = ButtonPrevious2.Text
            ButtonPrevious2.Tag = ButtonPrevious1.Tag
            ButtonPrevious2.Text = ButtonPrevious1.Text
            ButtonPrevious1.Tag = GoApplication.ShopData.GetFileName(True)
            ButtonPrevious1.Text = GoApplication.ShopData.GetName()
        Else
            ' With all four slots taken, slot 4's shop is dropped, the rest shift down and the
            ' current shop goes first, so A, B, C, D with E loaded gives E, A, B, C.
            ButtonPrevious4.Tag = ButtonPrevious3.Tag
            ButtonPrevious3.Tag = ButtonPrevious2.Tag
            ButtonPrevious2.Tag = ButtonPrevious1.Tag
            ButtonPrevious1.Tag = GoApplication.ShopData.GetFileName(True)
            ButtonPrevious4.Text = ButtonPrevious3.Text
            ButtonPrevious3.Text = ButtonPrevious2.Text
            ButtonPrevious2.Text = ButtonPrevious1.Text
            ButtonPrevious1.Text = GoApplication.ShopData.GetName()
        End If

        ' Both trees are expanded fully first so EnsureNodeIsVisible can reveal the shop root. The
        ' stored expand setting is applied afterwards and decides the final state.
        treeviewlinks.ExpandAll()

        treeViewMain.ExpandAll()
        If GoApplication.ShopRootNode IsNot Nothing Then
            EnsureNodeIsVisible(GoApplication.ShopRootNode)
        End If

        If expandShop Then
            treeViewMain.ExpandAll()
        Else
            treeViewMain.CollapseAll()
        End If

        GoApplication.TreeLoading = False
        ' The node with the old path is selected again if it still exists; otherwise the root
        ' selected above stays selected.
        If path <> "" Then
            FindNodeByPath(path, treeViewMain.Nodes)
        End If
        Me.Opacity = 100
        ' Closes the please-wait form opened in LoadShop.
        infoform.Close()

        ShowMeOnTheTop()
    End Sub

    Private Sub ShowMeOnTheTop()
        'always on top 
        Dim ln As Integer
        ' Looks up the top-level window by its exact caption, set in LoadShopThread. A result of 0
        ' means no window has that caption, and a message is shown instead.
        ln = Win32API.FindWindowNullClassName(0, Me.Text)
        If ln = 0 Then
            MsgBox("Specified window is not running.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        Else
            Win32API.SetForegroundWindow(ln)
            ' A minimised window is restored; otherwise it is only shown.
            If Win32API.IsIconic(ln) Then
                Win32API.ShowWindow(ln, Win32API.SW_RESTORE)
            Else
                Win32API.ShowWindow(ln, Win32API.SW_SHOW)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Depth-first search, parent before children. The first node whose FullPath equals the path is
    ''' selected and scrolled into view, and the True result stops the search at every level.
    ''' </summary>
    Private Function FindNodeByPath(ByVal _path As String, ByVal _nodes As TreeNodeCollection) As Boolean
        For Each _node As TreeNode In _nodes
            If _node.FullPath = _path Then
                treeViewMain.SelectedNode = _node
                _node.EnsureVisible()
                Return True
            End If
            If FindNodeByPath(_path, _node.Nodes) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Sub EnsureNodeIsVisible(ByVal node As TreeNode)
        ' A node of an earlier fill of the tree is no longer in it (Mono would select it all the same).
        If node Is Nothing OrElse node.TreeView IsNot treeViewMain Then Exit Sub
        With treeViewMain
            .SelectedNode = node
            ' If the selection did not take, nothing is expanded.
            If .SelectedNode Is Nothing Then Exit Sub
            ' Each ancestor up to the root is expanded before scrolling, so the node can be
            ' reached in the view.
            While Not node.Parent Is Nothing
                node = node.Parent
                node.Expand()
            End While
            .SelectedNode.EnsureVisible()
        End With
    End Sub

    Private Sub changeZone(ByVal _index As Integer)
        ' The zone currently shown is saved before another is loaded, except while the first load
        ' is running.
        If Not Sf4firstLoad Then
            saveZoneDetails()
        End If
        LoadZone(_index)
    End Sub
End Class
