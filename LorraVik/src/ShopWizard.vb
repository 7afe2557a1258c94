' Creates a new shop or edits an existing one through a Windows Forms wizard. The constructor
' lists the previously used shops from the keyed list passed in. LoadShop then either stages a
' blank shop file in the temp Pelradex4 folder or opens the given file, and copies its fields into
' the text boxes. On Finish the entered name is checked against that list's keys. For a new shop,
' Finish builds the folder tree under the chosen location, moves in the staged shop file, info
' files and images, and rewrites the home page template with the moved image paths.
Imports LorraVik.Classes
Imports LorraVik.Keys

Public Class ShopWizard
    Dim originalShopname As String = ""
    ''' <summary>
    ''' Values are shop file paths, since the constructor opens each one as ShopData; keys are
    ''' compared with the entered name in checkShopName.
    ''' </summary>
    Dim currentShops As PelradexLibrary.Collections.KeyedList
    ''' <summary>
    ''' Set in the constructor from the file name. It decides staging in LoadShop, how the name box
    ''' is reset after a clash, and whether Finish builds folders and moves files.
    ''' </summary>
    Dim isNewShop As Boolean = True
    ''' <summary>
    ''' Holds the temp staging path for a new shop or the given file otherwise. Finish replaces it
    ''' with the final path in the shop's dat folder, which GetShopFilename returns.
    ''' </summary>
    Dim shopFilename As String
    Dim languageFilename As String = GoApplication.StartupPath & "\config\languages\" & Language.Language.currentLanguage.ToLower & "_shop_wizard.xml"
    Dim buildGroups As ArrayList
    Dim buildPictureItems As ArrayList
    Dim pictureItems As ArrayList
    Dim labelItems As ArrayList
    Dim panelItems As ArrayList
    Dim textBoxItems As ArrayList
    ''' <summary>
    ''' Used as a scratch object while listing previous shops, then replaced in LoadShop by the shop
    ''' being edited, which Finish writes to.
    ''' </summary>
    Dim shopData As Classes.ShopData
    Dim showBalloon As Boolean = False
    Dim errorSpeechMarksCaption As String
    Dim errorSpeechMarksContent As String
    Dim errorEmailCaption As String
    Dim errorEmailContent As String

    Public Sub New(ByVal _fileName As String, ByVal _currentShops As PelradexLibrary.Collections.KeyedList)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        currentShops = _currentShops

        ' Add any initialization after the InitializeComponent() call.
        Dim shopFile As String
        Dim item As ListViewItem

        ' Each value is opened to show its name, created date and path as one row.
        For Each shopFile In currentShops.Values

            shopData = New Classes.ShopData(shopFile)

            item = New ListViewItem(shopData.GetName)
            item.SubItems.Add(shopData.GetCreatedDate)
            item.SubItems.Add(shopData.GetFilePath)

            list_previous_shops.Items.Add(item)

        Next

        ' An empty string gives True and LoadShop stages a temp file; any path gives False and
        ' that file is edited.
        isNewShop = _fileName.Equals("")

        ' Must follow the isNewShop assignment, because LoadShop reads it to decide whether to
        ' show the stored name.
        LoadShop(_fileName)

        SetDefaultShopLocation()

        ' Walks the form's whole control tree; the name argument is an empty string throughout.
        SetTag(Me, "")

        ' Column headers are components rather than controls, so the walk in SetTag never reaches
        ' them and each is set by name here.
        Sf4Reflection.SetText(column_shop_created, "Text", "Fred", "Wizard", "column_shop_created")
        Sf4Reflection.SetText(column_shop_name, "Text", "Fred", "Wizard", "column_shop_name")
        Sf4Reflection.SetText(column_shop_path, "Text", "Fred", "Wizard", "column_shop_path")
    End Sub

    ''' <summary>
    ''' Sets the text on obj, then recurses into obj.controls through late binding. Each step has
    ''' its own empty Catch, so an object without text support or a controls member is passed over
    ''' and its siblings are still visited.
    ''' </summary>
    Private Sub SetTag(ByRef obj As Object, ByVal name As String)
        Try
            Sf4Reflection.SetText(obj, "Text", "Fred", "Wizard")
        Catch ex As Exception

        End Try
        Try
            For Each item As Object In obj.controls
                SetTag(item, name)
            Next
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Returns True in every case, with no state checked.
    ''' </summary>
    Friend Function GetOpenShop() As Boolean

        Return True

    End Function

    ''' <summary>
    ''' Returns False on the first key equal to the entered name, using an ordinal, case-sensitive,
    ''' untrimmed compare. With keys "Books" and "Toys", entering "Toys" fails but "toys" passes. On
    ''' a clash an existing shop gets its stored name back, selected, and a new shop gets an empty
    ''' box.
    ''' </summary>
    Private Function checkShopName() As Boolean

        For Each key As String In currentShops.Keys

            If text_shop_name.Text.Equals(key) Then

                SFASK.AskQuestion("Shop name '" & text_shop_name.Text & "' already exists", "Shop Name Exists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                If isNewShop = False Then
                    text_shop_name.Text = shopData.GetName
                    text_shop_name.SelectAll()
                Else
                    text_shop_name.Text = ""
                End If

                text_shop_name.Focus()

                Return False

            End If

        Next

        Return True

    End Function

    Friend Function GetShopFilename() As String

        Return shopFilename

    End Function

    Friend Function GetShopName() As String

        Return shopData.GetName

    End Function

    ''' <summary>
    ''' The name box is filled only for existing shops, so a new shop starts with an empty name
    ''' while its other fields come from the freshly created file.
    ''' </summary>
    Private Sub LoadShop(ByVal _fileName As String)

        If _fileName.Equals("") = True Then
            'New Shop
            shopFilename = System.IO.Path.GetTempPath & "Pelradex4\newShop.xml"
            ' The staging file and the images a cancelled wizard left are deleted so Create starts
            ' fresh. Finish moves them from this same temp path, so the two paths must stay identical.
            If System.IO.File.Exists(shopFilename) = True Then System.IO.File.Delete(shopFilename)
            If System.IO.Directory.Exists(System.IO.Path.GetTempPath & "Pelradex4\images") Then System.IO.Directory.Delete(System.IO.Path.GetTempPath & "Pelradex4\images", True)
            Classes.ShopData.Create(shopFilename, "")
        Else
            'This is a previously used shop so load it up
            shopFilename = _fileName

        End If

        shopData = New Classes.ShopData(shopFilename)

        If isNewShop = False Then

            text_shop_name.Text = shopData.GetName
            originalShopname = (text_shop_name.Text)

        End If

        text_full_name.Text = shopData.GetFullname
        text_company_name.Text = shopData.GetCompanyName
        text_telephone.Text = shopData.GetTelephone
        text_email.Text = shopData.GetEmail

        text_address1.Text = shopData.GetAddress1
        text_address2.Text = shopData.GetAddress2
        text_city.Text = shopData.GetCity
        text_state.Text = shopData.GetState
        text_postal_code.Text = shopData.GetPostalCode

    End Sub

    ''' <summary>
    ''' Clears the form's ContextMenu whenever it is called as a mouse event handler.
    ''' </summary>
    Private Sub RemoveContext(ByVal sender As Object, ByVal args As System.Windows.Forms.MouseEventArgs)

        ContextMenu = Nothing

    End Sub

    Private Sub SetDefaultShopLocation()

        ' Ends with a backslash so that Finish can append the shop name directly.
        SF4_Filelocation.Text = GoApplication.StartupPath & "\Shops\"

    End Sub

    Private Sub Wizard1_FinishButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Wizard1.FinishButtonClick

        Dim shopPath As String
        ' The clash check runs for new and existing shops alike; setting e.Cancel keeps the wizard
        ' open.
        If Not checkShopName() Then e.Cancel = True : Exit Sub

        If isNewShop Then

            ' Blank or whitespace-only names are rejected only for new shops, whose name becomes a
            ' folder name.
            If text_shop_name.Text.Trim.Equals("") Then
                SFASK.AskQuestion("Please enter a shop name", "Shop Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                text_shop_name.Focus()
                e.Cancel = True
                Exit Sub
            End If

            ' For example, "C:\App\Shops\" & "Toys" gives "C:\App\Shops\Toys".
            shopPath = SF4_Filelocation.Text & text_shop_name.Text

            'Create the directory
            System.IO.Directory.CreateDirectory(shopPath & "//dat")
            ' CreateDirectory makes any missing parent folders and leaves existing ones alone.
            System.IO.Directory.CreateDirectory(shopPath & "//dat//images")
            System.IO.Directory.CreateDirectory(shopPath & "//web")
            System.IO.Directory.CreateDirectory(shopPath & "//web//common")
            System.IO.Directory.CreateDirectory(shopPath & "//web//images")

            ' The shop file is named by the next key from ShopKeys.
            shopFilename = shopPath & "\dat\" & ShopKeys.GetNextShopKey() & ".xml"

            ' The staged file is moved before SetFileName, so Save writes to the new location.
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\newShop.xml", shopFilename)
            shopData.SetFileName(shopFilename)

        End If

        shopData.SetName(text_shop_name.Text)
        shopData.SetFullname(text_full_name.Text)
        shopData.SetCompanyName(text_company_name.Text)
        shopData.SetTelephone(text_telephone.Text)
        shopData.SetEmail(text_email.Text)
        shopData.SetAddress1(text_address1.Text)
        shopData.SetAddress2(text_address2.Text)
        shopData.SetCity(text_city.Text)
        shopData.SetState(text_state.Text)
        shopData.SetPostalCode(text_postal_code.Text)

        ' For a new shop this saves into the moved file under dat.
        shopData.Save(True)

        If isNewShop Then

            ' Recomputed from the same inputs as before, so it names the same folder.
            shopPath = SF4_Filelocation.Text & text_shop_name.Text

            ' Each move stands alone; a missing source only shows a message from MoveFile and
            ' Finish carries on.
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\about.info", shopPath & "\dat\about.info")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\footer.info", shopPath & "\dat\footer.info")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\header.info", shopPath & "\dat\header.info")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\help.info", shopPath & "\dat\help.info")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\terms.info", shopPath & "\dat\terms.info")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\right.info", shopPath & "\dat\right.info")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\left.info", shopPath & "\dat\left.info")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\_cart.info", shopPath & "\dat\_cart.info")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\checkout.info", shopPath & "\dat\checkout.info")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\search.info", shopPath & "\dat\search.info")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\keys.xml", shopPath & "\dat\keys.xml")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\images\main-home-1.jpg", shopPath & "\dat\images\main-home-1.jpg")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\images\home-product-1.jpg", shopPath & "\dat\images\home-product-1.jpg")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\images\home-product-2.jpg", shopPath & "\dat\images\home-product-2.jpg")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\images\home-product-3.jpg", shopPath & "\dat\images\home-product-3.jpg")
            MoveFile(System.IO.Path.GetTempPath & "Pelradex4\images\home-product-4.jpg", shopPath & "\dat\images\home-product-4.jpg")

            Dim text As String
            ' index.info is read from temp rather than moved, so the original stays there and only
            ' the rewritten copy goes into dat.
            Dim _reader As New System.IO.StreamReader(System.IO.Path.GetTempPath & "Pelradex4\index.info")
            text = _reader.ReadToEnd
            _reader.Close()

            ' Point the home page image placeholders at the shop's own images.
            text = text.Replace("#SF3.MAIN-HOME-1#", shopPath & "\dat\images\main-home-1.jpg")
            text = text.Replace("#SF3.HOME-PRODUCT-1#", shopPath & "\dat\images\home-product-1.jpg")
            text = text.Replace("#SF3.HOME-PRODUCT-2#", shopPath & "\dat\images\home-product-2.jpg")
            text = text.Replace("#SF3.HOME-PRODUCT-3#", shopPath & "\dat\images\home-product-3.jpg")
            text = text.Replace("#SF3.HOME-PRODUCT-4#", shopPath & "\dat\images\home-product-4.jpg")

            ' Written after the images are moved, so the substituted paths name files already in
            ' place.
            Dim _writer As New System.IO.StreamWriter(shopPath & "\dat\index.info")
            _writer.Write(text)
            _writer.Close()

        End If

        ' Reached only when every check passed, because each failed check cancels and exits
        ' earlier.
        Close()

    End Sub

    ''' <summary>
    ''' Any exception from File.Move gets the same message, whether the source is missing or the
    ''' target already exists. Nothing is rethrown, so the caller continues.
    ''' </summary>
    Private Sub MoveFile(ByVal _from As String, ByVal _to As String)
        Dim text As String
        Try
            System.IO.File.Move(_from, _to)
        Catch ex As Exception
            text = "Cannot Find File " & vbCr & _from & vbCr & "to move to " & vbCr & _to

            SFASK.AskQuestion(text)
        End Try

    End Sub

    ''' <summary>
    ''' If the dialog is cancelled, SelectedPath keeps the preset value and the location is
    ''' unchanged.
    ''' </summary>
    Private Sub SF4_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SF4_Button1.Click

        FolderBrowserDialog1.SelectedPath = SF4_Filelocation.Text
        FolderBrowserDialog1.ShowDialog()
        SF4_Filelocation.Text = FolderBrowserDialog1.SelectedPath
        ' Adding the backslash makes the Finish concatenation form a subfolder, so "D:\Shops"
        ' becomes "D:\Shops\".
        If SF4_Filelocation.Text <> "" AndAlso Not SF4_Filelocation.Text.EndsWith("\") Then SF4_Filelocation.Text &= "\"

    End Sub

    Private Sub WizardPage6_FinishButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WizardPage6.FinishButtonClick
        ' Sets the OK result when Finish is clicked on this page, so the form's caller can tell
        ' that the wizard was completed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
