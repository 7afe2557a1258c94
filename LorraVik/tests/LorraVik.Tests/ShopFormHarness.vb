Imports LorraVik
Imports LorraVik.Classes

''' <summary>
''' Opens the main window as My.Application does (its default instance, shown: ShopForm_Load runs and
''' its expiry check shows the notice), then takes the steps of ShopForm_Load's Else branch, so the
''' tests start behind the check.
''' </summary>
Friend Module ShopFormHarness

    Private persistOriginal As String

    Friend ReadOnly Property StartupFolder() As String
        Get
            Return GoApplication.StartupPath
        End Get
    End Property

    ''' <summary>
    ''' A new shop made by ShopData.Create where the program keeps its shops (StartupPath\Shops\name\dat,
    ''' written with the program's backslashes): returns the path of its sh*.xml.
    ''' </summary>
    Friend Function NewShop(ByVal name As String) As String
        Dim folder As String = StartupFolder & "\Shops\" & name & Guid.NewGuid().ToString("N").Substring(0, 6) & "\dat\"
        Directory.CreateDirectory(folder)
        Dim file As String = folder & "shaa001.xml"
        ShopData.Create(file, name)
        Return file
    End Function

    ''' <summary>Puts config\persist.xml back as it shipped, with the first-run help window turned off.</summary>
    Friend Sub ResetPersist()
        Dim persist As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "config", "persist.xml")
        If persistOriginal Is Nothing Then persistOriginal = IO.File.ReadAllText(persist)
        Dim doc As New XmlDocument
        doc.LoadXml(persistOriginal)
        doc.SelectSingleNode("/persist/help").InnerText = "NO"
        doc.Save(persist)
    End Sub

    ''' <summary>The main window behind the check, with the shop file loaded (or none for "").</summary>
    Friend Function OpenShopForm(ByVal shopFile As String) As ShopForm
        CloseShopForm()
        ResetPersist()
        Dim form As ShopForm = Global.LorraVik.My.MyProject.Forms.ShopForm
        form.Show()
        Application.DoEvents()
        Assert.True(form.LabelExpired.Visible)

        ' ShopForm_Load's Else branch, step by step.
        SF4BaseForm.languageClass = New Global.LorraVik.Language.Language
        Dim tempPath As String = Path.GetTempPath & "Pelradex4"
        If Directory.Exists(tempPath) Then Directory.Delete(tempPath, True)
        Directory.CreateDirectory(tempPath)
        GoApplication.Shophelper = New ShopHelper
        form.treeViewMain.ImageList = form.MainImageList
        form.treeViewMain.SetImageList(form.MainImageList)
        form.listOptions.LargeImageList = form.MainImageList
        form.PanelMain.BringToFront()
        form.LoadShopDataOnce()
        form.LoadShop(shopFile)
        If shopFile <> "" Then WaitFor(Function() Not form.timerPopulateShopItems.Enabled)
        Return form
    End Function

    Friend Sub CloseShopForm()
        If Global.LorraVik.My.MyProject.Forms.m_ShopForm IsNot Nothing Then
            ' The editor caches are modules: empty them while their window still stands, so the
            ' next test starts clean.
            GoApplication.Shopform = Global.LorraVik.My.MyProject.Forms.ShopForm
            GoApplication.Shopform.timerPopulateShopItems.Enabled = False
            GoProducts.DestroyAll()
            GoCategories.DestroyAll()
            GoInfo.DestroyAll()
            Global.LorraVik.My.MyProject.Forms.ShopForm.Dispose()
        End If
        GoApplication.Shopform = Nothing
        GoApplication.ShopData = Nothing
    End Sub

    ''' <summary>Pumps the message loop (timers, clicks) until the condition holds; fails after 20 s.</summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        Do Until condition()
            If Now > until Then Throw New TimeoutException("condition not met")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Runs the action; the first modal window it opens (a question, a dialog) gets the answer: the
    ''' optional step runs on that window first, then, unless the step closed it, it closes with the given result.
    ''' </summary>
    Friend Sub Answer(ByVal result As DialogResult, ByVal action As Action, Optional ByVal onDialog As Action(Of Form) = Nothing)
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        Dim answered As Boolean = False, seen As Form = Nothing, failure As Exception = Nothing
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Not before.Contains(f) AndAlso f.Modal AndAlso Not answered Then
                                           ' A tick later: a dialog that pumps messages while it loads (its first tick) has loaded.
                                           If f IsNot seen Then seen = f : Exit For
                                           answered = True
                                           timer.Stop()
                                           ' A failing step closes its window too, so the test fails instead of hanging.
                                           Try
                                               If onDialog IsNot Nothing Then onDialog(f)
                                           Catch ex As Exception
                                               failure = ex
                                           End Try
                                           If f.Visible Then f.DialogResult = result
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.True(answered, "no modal window opened")
    End Sub

    ''' <summary>Runs the action; each modal window it opens, in turn, gets the next step (which closes it).</summary>
    Friend Sub Modals(ByVal action As Action, ByVal ParamArray steps() As Action(Of Form))
        Dim seen As New Dictionary(Of Form, Integer)
        For Each f As Form In Application.OpenForms
            seen(f) = 0
        Next
        Dim n As Integer = 0, stuck As Boolean = False
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Not f.Modal Then Continue For
                                       If Not seen.ContainsKey(f) Then
                                           seen(f) = 0
                                           n += 1
                                           If n <= steps.Length Then steps(n - 1)(f) Else f.DialogResult = DialogResult.Cancel
                                       Else
                                           ' A step that left its window open fails the test instead of hanging it.
                                           seen(f) += 1
                                           If seen(f) = 100 Then stuck = True : f.DialogResult = DialogResult.Cancel
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Assert.Equal(steps.Length, n)
        Assert.False(stuck, "a window stayed open")
    End Sub


    ''' <summary>The names of the controls under root whose caption still is a "#...#" placeholder.</summary>
    Friend Function Placeholders(ByVal root As Control) As String
        Dim names As New List(Of String)
        For Each c As Control In root.Controls
            If c.Text.StartsWith("#") Then names.Add(c.Name)
            names.Add(Placeholders(c))
        Next
        Return String.Join(" ", names.Where(Function(n) n <> ""))
    End Function
End Module
