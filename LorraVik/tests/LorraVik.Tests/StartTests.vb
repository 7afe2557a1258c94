Imports LorraVik
Imports LorraVik.Classes

''' <summary>
''' Sharing the ShopForm collection makes xUnit run these tests one after another with ShopsTests,
''' never in parallel.
''' </summary>
<Collection("ShopForm")>
Public Class StartTests

    <Fact>
    Public Sub MainWindowComesUpFromItsResources()
        ' As My.Application creates it, without showing it.
        Using form As New ShopForm
            ' Each count here fails if the designer's resources did not load into the window.
            Assert.Equal(23, form.MainImageList.Images.Count)
            Assert.NotNull(form.Icon)
            Assert.True(form.RibbonControl1.Items.Count > 0)
            Assert.True(form.Bar2.Items.Count > 0)
            ' The expiry notice's text-markup shows as text.
            Assert.Equal("This Version Has now Expired" & vbLf & "Please Download the latest Version" & vbLf & "Download Latest Version", form.LabelExpired.Text)
        End Using
        Using splash As New SF4Splash
            Assert.NotNull(Global.LorraVik.My.Resources.Resources.splash_v2a)
        End Using
    End Sub

    <Fact>
    Public Sub LoadShopFillsTreeCountersAndSettingsBehindTheCheck()
        Dim file As String = NewShop("Tea Shop")
        Dim form As ShopForm = OpenShopForm(file)
        Try
            Assert.EndsWith(" - Tea Shop", form.Text)
            Assert.EndsWith(" - Tea Shop", form.labelShopTitle.Text)
            Dim texts As New List(Of String)
            For Each n As TreeNode In form.treeViewMain.Nodes(0).Nodes
                texts.Add(n.Text & "(" & n.Nodes.Count & ")")
            Next
            ' The root's three children are shown with their child counts: a new shop has seven
            ' layout pages, five info pages and no items.
            Assert.Equal("Layout Pages(7)|Info Pages(5)|Shop Items(0)", String.Join("|", texts))
            Assert.Equal("0", form.labelNumCatsValue.Text)
            ' Opening a shop records its file as the last loaded shop.
            Assert.Equal(file, GlobalSettingsData.GetLastLoadedShop())
        Finally
            CloseShopForm()
        End Try
    End Sub

End Class
