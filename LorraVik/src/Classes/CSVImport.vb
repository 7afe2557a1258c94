' Builds a shop on disk from an imported sheet: a folder tree, an XML file for the shop, one for
' each category and files for the products, and then lists the shop file in config\persist.xml.
' All the work runs inside the constructor. The plain CSV path turns lone line breaks into
' markers, reads the file through the ODBC text driver, splits the rows into a shop row, category
' rows and product rows, and passes them to BuildRest. The drop-shop path reads its rows through
' Excel.Import.Query and builds a two-level category tree in BuildRestDrop. The shop being built
' is kept in sd, whose key counters name every category and product file. Errors are shown to the
' user and then swallowed, so callers read CreatedStatus, which turns True only when a build
' reaches its final step.
Namespace Classes
Public Class CSVImport

    ''' <summary>
    ''' The shop being built. It is set once the shop XML exists, and BuildRest, BuildRestDrop,
    ''' GetFilename and GetShopName all read its key counters and file name.
    ''' </summary>
    Private sd As ShopData
    ''' <summary>
    ''' Current row in the BuildRest and BuildRestDrop loops. BuildShop2 declares its own loop
    ''' variable of the same name, which hides this field there.
    ''' </summary>
    Private record As System.Data.DataRow
    Private record2 As System.Data.DataRow
    Private splitter1() As Char = {","}
    Private reader As System.IO.StreamReader
    ''' <summary>
    ''' Becomes True only on the last line of BuildRest or BuildRestDrop. A cancelled prompt, an
    ''' early Exit Sub or any exception leaves it False.
    ''' </summary>
    Private created_success As Boolean


    ''' <summary>
    ''' Runs the plain CSV import into the Shops folder under the application's startup path. The
    ''' flag is reset first, so a repeated call reports only this run.
    ''' </summary>
    Friend Sub StdCsvImport(ByVal _csvFile As String)

        created_success = False

        Try
            ' Any exception from the build is shown in a dialog and goes no further. The caller
            ' only learns of the failure through CreatedStatus.
            Call BuildShop2(GoApplication.StartupPath & "\Shops", _csvFile)
        Catch ex As Exception
            SFASK.AskQuestion(ex.ToString, "Error creating shop")
        End Try

        Try
            reader.Close()
        Catch ex As Exception

        End Try
      
    End Sub

    ''' <summary>
    ''' Constructing the object performs the import at once. Check CreatedStatus before using
    ''' GetFilename or GetShopName.
    ''' </summary>
    Friend Sub New(ByVal _csvFile As String)
        MyBase.New()
        StdCsvImport(_csvFile)
    End Sub

    ''' <summary>
    ''' When _dropshop is True, the file is read by Excel.Import.Query and built as the fixed
    ''' DropShop folder. CorrectFile is not applied on that path.
    ''' </summary>
    Friend Sub New(ByVal _csvFile As String, ByVal _dropshop As Boolean)
        MyBase.New()
        If _dropshop = False Then
            StdCsvImport(_csvFile)
        Else
            created_success = False

            Try
                Call BuildDropShop(GoApplication.StartupPath & "\Shops", _csvFile)
            Catch ex As Exception
                SFASK.AskQuestion(ex.ToString, "Error creating shop")
            End Try

            Try
                reader.Close()
            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Reports whether the last build ran through to registering the shop in persist.xml.
    ''' </summary>
    Friend Function CreatedStatus() As Boolean
        Return created_success
    End Function

    ''' <summary>
    ''' Makes CR LF the only row break the text driver sees. A bare CR or LF inside a cell is turned
    ''' into a marker, and DBNULLS turns it back when the cell is read.
    ''' </summary>
    Private Sub CorrectFile(ByVal _csvfile As String)

        ' The input file is rewritten in place, so its original line endings are not kept. Latin-1
        ' reads each byte as one character and writes it back as the same byte, so an ANSI or UTF-8
        ' file keeps its other bytes.
        Dim bytesAsRead As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
        Dim reader As System.IO.StreamReader = New System.IO.StreamReader(_csvfile, bytesAsRead, False)
        Dim oldcsv As String

        oldcsv = reader.ReadToEnd
        reader.Close()

        ' The order matters: CR LF pairs are set aside first, so the two lone-character passes
        ' cannot split them. Example: "a,b" CR LF "c" LF "d" CR LF becomes "a,b" CR LF
        ' "c#SF4.C10#d" CR LF.
        oldcsv = oldcsv.Replace(Chr(13) & Chr(10), "#SF3.CR#")
        oldcsv = oldcsv.Replace(Chr(13), "#SF4.C13#")
        oldcsv = oldcsv.Replace(Chr(10), "#SF4.C10#")
        oldcsv = oldcsv.Replace("#SF3.CR#", vbCrLf)

        ' Overwrites the original file with the same encoding, so the later ODBC read sees the
        ' corrected text.
        Dim writer As System.IO.StreamWriter = New System.IO.StreamWriter(_csvfile, False, bytesAsRead)
        writer.Write(oldcsv)
        writer.Close()

    End Sub

    Private Sub SendMessage(ByVal _message As String)
        ShopSelector.SendMessage(_message)
    End Sub

    Private Sub writeaudit(ByVal _message As String, ByVal _bool As Win32.Bool)
    End Sub

    ''' <summary>
    ''' Writes a schema.ini into FilePath. The text driver reads it for the column names and types
    ''' of the file named in the section header, so FileName must match the file name exactly.
    ''' FileMode.Create replaces any schema.ini already there.
    ''' </summary>
    Private Sub GenerateSchema(ByVal FilePath As String, ByVal FileName As String)
        Dim fs As New System.IO.FileStream(FilePath & "\schema.ini", IO.FileMode.Create, IO.FileAccess.Write)
        Dim sr As New System.IO.StreamWriter(fs)

        Dim Line1 As String = "[" & FileName & "]"
        Dim Line10 As String = "Format=CSVDelimited"
        Dim Line11 As String = "ColNameHeader=True"
        Dim Line2 As String = "Col1=Name Char Width 6144"
        Dim Line3 As String = "Col2=Id Short"
        Dim Line4 As String = "Col3=PID Short"
        Dim Line5 As String = "Col4=SDesc Char Width 6144"
        Dim Line6 As String = "Col5=DDesc Char Width 6144"
        Dim Line7 As String = "Col6=MTit Char Width 6144"
        Dim Line8 As String = "Col7=MDesc Char Width 6144"
        Dim Line9 As String = "Col8=MKey Float Width 6144"
        Dim Line12 As String = "Col9=Price FLOAT Width 15"
        Dim Line13 As String = "Col10=DefQty FLOAT Width 15"
        Dim Line14 As String = "Col11=Image Char Width 6144"
        Dim Line15 As String = "Col12=Opt1 Char Width 6144"
        Dim Line16 As String = "Col13=Opt2 Char Width 6144"

        sr.WriteLine(Line1)
        sr.WriteLine(Line10)
        sr.WriteLine(Line11)
        sr.WriteLine(Line2)
        sr.WriteLine(Line3)
        sr.WriteLine(Line4)
        sr.WriteLine(Line5)
        sr.WriteLine(Line6)
        sr.WriteLine(Line7)
        sr.WriteLine(Line8)
        sr.WriteLine(Line9)
        sr.WriteLine(Line12)
        sr.WriteLine(Line13)
        sr.WriteLine(Line14)
        sr.WriteLine(Line15)
        sr.WriteLine(Line16)

        sr.Close()
        fs.Close()

    End Sub

    ''' <summary>
    ''' Checks that _folder resolves to a strict subfolder of _base after ".." and similar parts are
    ''' resolved. A separator is added to the base so that "Shops2" does not count as inside
    ''' "Shops". Example: base C:\App\Shops with folder C:\App\Shops\..\Other resolves to
    ''' C:\App\Other and gives False. An empty shop name gives C:\App\Shops\, which is no longer
    ''' than the base and also gives False.
    ''' </summary>
    Private Function IsInsideFolder(ByVal _folder As String, ByVal _base As String) As Boolean
        Dim baseFull As String = IO.Path.GetFullPath(_base).TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
        Dim folderFull As String = IO.Path.GetFullPath(_folder)
        Return folderFull.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase) AndAlso folderFull.Length > baseFull.Length
    End Function

    ''' <summary>
    ''' Reads a cell as text for the import. A database null becomes an empty string, and any other
    ''' value is passed through ReplaceSF4s.
    ''' </summary>
    Private Function DBNULLS(ByVal _item As Object) As Object
        If Convert.IsDBNull(_item) Then
            Return ""
        Else
            Return ReplaceSF4s(_item)
        End If
    End Function

    ''' <summary>
    ''' Only String values have the CorrectFile markers turned back into CR and LF. Numbers and
    ''' other typed cells from the driver are returned unchanged.
    ''' </summary>
    Private Function ReplaceSF4s(ByVal _string)
        If _string.GetType Is GetType(String) Then
            _string = _string.replace("#SF4.C13#", Chr(13))
            _string = _string.replace("#SF4.C10#", Chr(10))
        End If
        Return _string

    End Function

    ''' <summary>
    ''' The CSV layout by column is: 0 name, 1 Id, 2 parent Id, 3 short description, 4 description,
    ''' 5 meta title, 6 meta description, 7 keywords, 8 price, 9 default quantity, 10 image, 11 and
    ''' 12 option lists. The first row describes the shop itself.
    ''' </summary>
    Private Sub BuildShop2(ByVal _path As String, ByVal _csvfile As String)
        ' Must run before the ODBC read, because that read uses the rewritten file.
        CorrectFile(_csvFile)

        Dim connection As System.Data.Odbc.OdbcConnection
        Dim prev_key As Integer
        Dim adapter As System.Data.Odbc.OdbcDataAdapter
        Dim dt As New DataTable
        Dim fullpath As String = IO.Path.GetDirectoryName(_csvfile)
        Dim fullfile As String = IO.Path.GetFileName(_csvfile)

        If fullfile.StartsWith("\") Then
            fullfile = fullfile.Substring(1, fullfile.Length - 1)
        End If

        Dim connectionString As String
        Dim tableName As String
        Dim folderPath As String = fullpath
        sendmessage("Nominal Update: Hotel  :" & fullfile)
        writeaudit("Nominal Update: " & fullfile, Win32.Bool.F)
        tableName = fullfile
        ' The text driver treats the folder given in Dbq as the database and each file in it as a
        ' table, so the file name below is used as the table name.
        connectionString = "Driver={Microsoft Text Driver (*.txt; *.csv)};Dbq=" & folderPath & ";"
        connection = New System.Data.Odbc.OdbcConnection(connectionString)
        ' The name is wrapped in brackets, with "]" doubled, so a file name containing spaces or
        ' "]" is read as a single table identifier.
        adapter = New System.Data.Odbc.OdbcDataAdapter("select * from [" & tableName.Replace("]", "]]") & "]", connection)
        adapter.Fill(dt)

        Dim firstRow As Boolean = True
        Dim categories As PelradexLibrary.Collections.KeyedList
        Dim productItems As PelradexLibrary.Collections.KeyedList
        Dim shopFile As String
        Dim categoryFilenames As PelradexLibrary.Collections.KeyedList
        Dim shopFolder As String
        Dim productfile As Boolean

        categories = New PelradexLibrary.Collections.KeyedList
        productItems = New PelradexLibrary.Collections.KeyedList

        shopFolder = ""
        categoryFilenames = New PelradexLibrary.Collections.KeyedList
        productfile = False


        For Each record As System.Data.DataRow In dt.Rows
            If firstRow = True Then ''''shop row and categories
                ' The shop folder is named by the trimmed column 0 of the first row. The check
                ' that follows rejects names that would resolve outside the Shops folder.
                shopFolder = _path + "\" + DBNULLS(record(0)).Trim
                If Not IsInsideFolder(shopFolder, _path) Then
                    Throw New IO.IOException("The shop name cannot be used as a folder name: " & DBNULLS(record(0)).ToString)
                End If
                If IO.Directory.Exists(shopFolder) Then

                    Dim answer As System.Windows.Forms.DialogResult = SFASK.AskQuestion("A folder/shop of that name exists. Delete?", "Delete existing shop", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    ' Cancel and No both leave without building anything, so created_success stays
                    ' False.
                    If answer = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    ElseIf answer = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    ElseIf answer = Windows.Forms.DialogResult.Yes Then
                        'delete the existing dir here..
                        Try
                            IO.Directory.Delete(shopFolder, True)
                        Catch ex As Exception
                            Dim _caption As String
                            Dim _message As String
                            _caption = SF4BaseForm.languageClass.GetXmlNodeText("/language/class_csv_import/delete_previous_shop", "errors", "caption")
                            _message = SF4BaseForm.languageClass.GetXmlNodeText("/language/class_csv_import/delete_previous_shop", "errors", "caption")
                            _message = _message.Replace("PARSEDIR", shopFolder)
                            _message = _message & " " & ex.Message
                            SFASK.AskQuestion(_message, _caption)
                            Exit Sub

                        End Try

                    End If
                End If

                IO.Directory.CreateDirectory(shopFolder & "\dat")
                IO.Directory.CreateDirectory(shopFolder & "\web")
                IO.Directory.CreateDirectory(shopFolder & "\web\common")
                IO.Directory.CreateDirectory(shopFolder & "\web\images")

                ' The shop file is named by the next shop key, not by the shop name.
                shopFile = shopFolder & "\dat\" & Keys.ShopKeys.GetNextShopKey() & ".xml"
                ShopData.Create(shopFile, DBNULLS(record(0)).Trim.ToString)
                sd = New ShopData(shopFile)
                sd.SetDescription( _
                    DBNULLS(record(4)).Trim)
                sd.SetMetatitle( _
                    DBNULLS(record(5)).Trim)
                sd.SetMetadescription( _
                    DBNULLS(record(6)).Trim)
                ' A title longer than 66 characters is cut to its first 65. Example: 70 characters
                ' become 65, while exactly 66 stays as it is.
                If sd.GetMetaTitle.Length > 66 Then
                    sd.SetMetatitle( _
                    sd.GetMetaTitle.Substring(0, 65))
                End If
                ' A meta description longer than 150 characters is cut to its first 149.
                If sd.GetMetadescription.Length > 150 Then
                    sd.SetMetadescription(
                sd.GetMetadescription.Substring(0, 149))
                End If
                ' A trailing ";" is removed before semicolons become commas. Example: "tea;cups;"
                ' becomes "tea,cups".
                If DBNULLS(record(7)).EndsWith(";") Then
                    record(7) = record(7).Substring(0, record(7).Length - 1)
                End If

                sd.SetKeywords(DBNULLS(record(7)).Replace(";", ",").Trim)
                sd.Save(False)
                ' The shop row goes in under key 0, and key 0 also maps to the shop file. Rows
                ' whose parent Id is 0 therefore become top-level categories under the shop.
                categories.Add(0, record)

                categoryFilenames.Add(0, shopFile)

                firstRow = False


            Else ''''products and checks for options''''

                Try
                    ' The row Id becomes the key for this row. If column 1 does not parse as an
                    ' integer, prev_key keeps the previous row's value.
                    prev_key = Integer.Parse(record(1))


                Catch ex As Exception

                End Try


                ' A row with an empty price cell in column 8 is a category. Any row with a price
                ' is a product.
                If DBNULLS(record(8)).Equals("") Then
                    categories.Add(prev_key, record)
                Else
                    productItems.Add(prev_key, record)
                End If
            End If
        Next
        'create Category Folder 


        Call BuildRest(shopFolder, categoryFilenames, categories, productItems)

    End Sub

    Private Sub BuildDropShop(ByVal _path As String, ByVal _csvfile As String)


        Dim optionlistsc As PelradexLibrary.Collections.KeyedList
        Dim prev_key As Integer
        Dim dt As New DataTable
        Dim iShopKey As Integer
        Dim fullpath As String = IO.Path.GetDirectoryName(_csvfile)
        Dim fullfile As String = IO.Path.GetFileName(_csvfile)

        If fullfile.StartsWith("\") Then
            fullfile = fullfile.Substring(1, fullfile.Length - 1)
        End If
        sendmessage("Nominal Update: Hotel  :" & fullfile)
        writeaudit("Nominal Update: " & fullfile, Win32.Bool.F)
        dt = Excel.Import.Query(_csvfile)

        Dim firstRow As Boolean = True
        Dim categories As PelradexLibrary.Collections.KeyedList
        Dim productItems As PelradexLibrary.Collections.KeyedList
        Dim shopFile As String = ""
        Dim categoryFilenames As PelradexLibrary.Collections.KeyedList
        Dim shopFolder As String
        Dim productfile As Boolean

        categories = New PelradexLibrary.Collections.KeyedList
        productItems = New PelradexLibrary.Collections.KeyedList

        shopFolder = ""
        categoryFilenames = New PelradexLibrary.Collections.KeyedList
        productfile = False

        shopFolder = _path & "\DropShop"
        If IO.Directory.Exists(shopFolder) Then
            Dim answer As System.Windows.Forms.DialogResult = SFASK.AskQuestion("A folder/shop of that name exists. Delete?", "Delete existing shop", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If answer = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            ElseIf answer = Windows.Forms.DialogResult.No Then
                Exit Sub
            ElseIf answer = Windows.Forms.DialogResult.Yes Then
                'delete the existing dir here..
                Try
                    IO.Directory.Delete(shopFolder, True)
                Catch ex As Exception
                    Dim _caption As String
                    Dim _message As String
                    _caption = SF4BaseForm.languageClass.GetXmlNodeText("/language/class_csv_import/delete_previous_shop", "errors", "caption")
                    _message = SF4BaseForm.languageClass.GetXmlNodeText("/language/class_csv_import/delete_previous_shop", "errors", "caption")
                    _message = _message.Replace("PARSEDIR", shopFolder)
                    _message = _message & " " & ex.Message
                    SFASK.AskQuestion(_message, _caption)
                    Exit Sub
                End Try

            End If
        End If
        IO.Directory.CreateDirectory(shopFolder & "\dat")
        IO.Directory.CreateDirectory(shopFolder & "\dat\images")
        IO.Directory.CreateDirectory(shopFolder & "\web")
        IO.Directory.CreateDirectory(shopFolder & "\web\common")
        IO.Directory.CreateDirectory(shopFolder & "\web\images")


        shopFile = shopFolder & "\dat\" & Keys.ShopKeys.GetNextShopKey() & ".xml"
        ShopData.Create(shopFile, "DropShop")
        sd = New ShopData(shopFile)
        sd.Save(False)

        Dim row As System.Data.DataRow
        Dim recno As Integer

        recno = 1
        For Each row In dt.Rows
            Try
                prev_key = recno
            Catch ex As Exception

            End Try
            Try
                categories.Add(row(3).ToString, row)
            Catch ex As Exception
            End Try
            Try
                categories.Add(row(4).ToString, row)
            Catch ex As Exception

            End Try
            productItems.Add(prev_key, row)
            recno = recno + 1
        Next

        'create Category Folder 


        Call BuildRestDrop(shopFolder, categoryFilenames, categories, productItems)


    End Sub

    ''' <summary>
    ''' Creates the category files and then the product files. It relies on categoryFilenames
    ''' already mapping key 0 to the shop file, and on sd pointing at the new shop.
    ''' </summary>
    Private Sub BuildRest(ByVal shopfolder As String, ByRef categoryFilenames As PelradexLibrary.Collections.KeyedList, ByRef categoryitems As PelradexLibrary.Collections.KeyedList, ByRef productitems As PelradexLibrary.Collections.KeyedList)

        Dim category As CategoryData
        Dim isNewProduct As Boolean
        Dim CategoryFilename As String = ""
        Dim shopNode As System.Xml.XmlNode
        Dim parentCategoryFile As String = ""

        Dim productFilename As String
        Dim product As ProductData
        Dim xmlDoc As System.Xml.XmlDocument
        Dim productfilenames As PelradexLibrary.Collections.KeyedList
        Dim productname As String


        For Each entry As DictionaryEntry In categoryitems

            record = CType(entry.Value, DataRow)

            ' A row whose Id cell equals 0 gets no category file.
            If DBNULLS(record(1)).Equals(0) Then

            Else

                For Each entry2 As DictionaryEntry In categoryFilenames

                    ' The PID lookup only finds the shop and categories already created in this
                    ' loop, so a parent must come before its children. When no key matches,
                    ' parentCategoryFile keeps the previous row's value.
                    If entry2.Key.ToString.Equals(DBNULLS(record(2)).ToString) Then
                        parentCategoryFile = entry2.Value.ToString

                    End If
                Next

                ' The category file is recorded under its row Id, so later category and product
                ' rows can find it through their parent Id.
                CategoryFilename = shopfolder & "\dat\" & sd.GetNextCategoryKey & ".xml"
                categoryFilenames.Add(entry.Key, CategoryFilename)
                ' Creates the category under the parent's file, using the column 0 name.
                CategoryData.Create(parentCategoryFile, CategoryFilename, DBNULLS(record(0)))
                category = New CategoryData(CategoryFilename)

                category.SetDescription(DBNULLS(record(4)).Trim)
                category.SetMetaTitle(DBNULLS(record(5)).Trim)
                category.SetMetadescription(DBNULLS(record(6)).Trim)
                ' Uses the same length limits as the shop row: titles over 66 are cut to 65
                ' characters, and descriptions over 150 are cut to 149.
                If category.GetMetaTitle.Length > 66 Then
                    category.SetMetaTitle(
                category.GetMetaTitle.Substring(0, 65))
                End If
                If category.GetMetadescription.Length > 150 Then
                    category.SetMetadescription(category.GetMetadescription.Substring(0, 149))
                End If
                If DBNULLS(record(7)).EndsWith(";") Then
                    record(7) = record(7).Substring(0, record(7).Length - 1)

                End If

                category.SetKeywords(DBNULLS(record(7)).Replace(";", ",").Trim)
                category.Save()


            End If

        Next

        CategoryFilename = ""
        parentCategoryFile = ""
        productFilename = ""
        isNewProduct = False
        ' Maps each product name (column 0) to its file. A name seen again reuses the same product
        ' file instead of creating a new one.
        productfilenames = New PelradexLibrary.Collections.KeyedList

        For Each entry As DictionaryEntry In productitems

            record = CType(entry.Value, DataRow)
            isNewProduct = False
            If productfilenames.Contains(DBNULLS(record(0))) Then

            Else
                ' "Filename" only marks the name as seen until the real path replaces it a few
                ' lines below.
                productfilenames.Add(DBNULLS(record(0)), "Filename")
                isNewProduct = True
            End If

            ' Finds the parent by matching column 2 against the shop key 0 and the category Ids.
            ' With no match, the previous row's parent is kept.
            For Each entry2 As DictionaryEntry In categoryFilenames

                If entry2.Key.ToString.Equals(DBNULLS(record(2)).ToString) Then
                    parentCategoryFile = entry2.Value.ToString
                End If
            Next

            If isNewProduct Then
                productFilename = shopfolder & "\dat\" & sd.GetNextProductKey & ".xml"
                ProductData.Create(productFilename, DBNULLS(record(0)), parentCategoryFile)
                ' Remove followed by Add replaces the placeholder value with the new file's path.
                productfilenames.Remove(DBNULLS(record(0)))
                productfilenames.Add(DBNULLS(record(0)), productFilename)
            Else
                productFilename = productfilenames(DBNULLS(record(0))).ToString
            End If

            ' Each row reopens the product file and overwrites its name, descriptions and meta
            ' fields with this row's values. For a repeated name, the later row's text therefore
            ' replaces the earlier row's text.
            product = New ProductData(productFilename)
            product.SetName(DBNULLS(record(0)).Trim)
            productname = product.GetName
            product.SetShortDescription(DBNULLS(record(3)).Trim)
            product.SetDescription(DBNULLS(record(4)).Trim)

            product.SetMetatitle(DBNULLS(record(5)).Trim)
            product.SetMetadescription(DBNULLS(record(6)).Trim)

            If isNewProduct = False Then
                ' A repeated name only links the existing product to this row's category. Example:
                ' "Mug" under parent 3 and again under parent 5 gives one file, created in
                ' category 3 and added to category 5.
                product.AddToCategory(parentCategoryFile, "no")
            Else
                'try to populate the product with the remainder of the information since this is the first instance of the product. 
                If product.GetMetatitle.Length > 66 Then
                    product.SetMetatitle(
                product.GetMetatitle.Substring(0, 65))
                End If
                If product.GetMetadescription.Length > 150 Then
                    product.SetMetadescription(
                product.GetMetadescription.Substring(0, 149))

                End If
                ' Trimming comes first, so "a;b; " becomes "a;b;", then "a;b", then "a,b".
                record(7) = DBNULLS(record(7)).Trim

                If DBNULLS(record(7)).EndsWith(";") Then
                    record(7) = record(7).Substring(0, record(7).Length - 1)
                End If

                product.SetKeywords(DBNULLS(record(7)).Replace(";", ",").Trim)

                ' A cell of exactly "0" leaves the price unset. Text that will not parse as a
                ' Decimal is reported, with the row Id from column 1, and the import carries on.
                If Not DBNULLS(record(8)) = "0" Then
                    Try
                        product.SetPrice(Decimal.Parse(DBNULLS(record(8))))
                    Catch exf As Exception
                        SFASK.AskQuestion("Import Line Incorrect: " + DBNULLS(record(1)).ToString + Chr(13) + "Expecting Price, Recieved " + DBNULLS(record(8)))

                    End Try
                End If

                ' Same rule as price: "0" leaves the default quantity unset, and a value that is
                ' not an integer is reported and skipped.
                If Not DBNULLS(record(9)) = "0" Then
                    Try
                        product.SetDefaultQauntity(Integer.Parse(DBNULLS(record(9))))
                    Catch efg As Exception
                        SFASK.AskQuestion("Import Line Incorrect: " + DBNULLS(record(1)).ToString + Chr(13) + "Expecting Quantity, Recieved " + DBNULLS(record(9)))

                    End Try
                End If

                If DBNULLS(record(10)) <> "" Then
                    product.SetImage(DBNULLS(record(10)))
                End If
                Dim repeatDialog As LorraVik.Dialogs.IgnoreOptionRepeatsCSV = Nothing
                'option 1
                Dim optionName1 As String = ""
                Dim optionName2 As String

                ' Commas count as separators too. The first segment is the list name and the rest
                ' are name and cost pairs. Example: "Size,Small,0,Large,1.50" becomes list "Size"
                ' with Small cost 0 and Large cost 1.50.
                If Not DBNULLS(record(11)) = "" Then
                    record(11) = record(11).replace(",", ";")
                    ' With no separator at all, the whole cell becomes the list name and the list
                    ' is empty.
                    If record(11).IndexOf(";") = -1 Then record(11) &= ";"
                    optionName1 = record(11).Substring(0, record(11).IndexOf(";"))
                    record(11) = record(11).Remove(0, (record(11).IndexOf(";") + 1))
                    product.SetOptionList1Name(optionName1)
                    product.SetOptionList1(ParseOptions(record(11)))
                    product.SetOption1ListCustom(True)
                End If

                If Not DBNULLS(record(12)) = "" Then
                    record(12) = record(12).replace(",", ";")
                    If record(12).IndexOf(";") = -1 Then record(12) &= ";"
                    optionName2 = record(12).Substring(0, record(12).IndexOf(";"))
                    record(12) = record(12).Remove(0, record(12).IndexOf(";") + 1)
                    ' A second list named the same as the first is not stored. The
                    ' IgnoreOptionRepeatsCSV dialog is shown with the product's name instead.
                    If optionName1.Equals(optionName2) Then
                        If Not repeatDialog Is Nothing Then
                            If Not repeatDialog.GetRepeatStatus Then
                                repeatDialog.SetProductName(product.GetName)

                                repeatDialog.ShowDialog()
                            End If
                        Else
                            repeatDialog = New Dialogs.IgnoreOptionRepeatsCSV
                            repeatDialog.SetProductName(product.GetName)

                            repeatDialog.ShowDialog()

                        End If
                    Else

                        product.SetOptionList2Name(optionName2)
                        product.SetOptionList2(ParseOptions(DBNULLS(record(12))))

                        product.SetOption2ListCustom(True)
                    End If

                End If


            End If


            product.Save()

        Next

        ' Appends a shop element under /persist/shops with the shop file path and saves the file.
        ' This must succeed before created_success is set.
        xmlDoc = New System.Xml.XmlDocument
        xmlDoc.Load(GoApplication.StartupPath & "\config\persist.xml")

        Dim nodeWebRoot As System.Xml.XmlNode
        nodeWebRoot = xmlDoc.SelectSingleNode("/persist/shops")
        shopNode = xmlDoc.CreateElement("shop")
        shopNode.InnerText = sd.GetFileName(True)
        nodeWebRoot.AppendChild(shopNode)
        xmlDoc.Save(GoApplication.StartupPath & "\config\persist.xml")
        created_success = True
    End Sub

    ''' <summary>
    ''' Builds a two-level tree from the drop-shop rows: column 3 names a top-level category and
    ''' column 4 a subcategory. The top-level pass must run first, so the subcategory pass can find
    ''' its parents in categoryFilenames.
    ''' </summary>
    Private Sub BuildRestDrop(ByVal shopfolder As String, ByRef categoryFilenames As PelradexLibrary.Collections.KeyedList, ByRef categoryitems As PelradexLibrary.Collections.KeyedList, ByRef productitems As PelradexLibrary.Collections.KeyedList)

        Dim category As CategoryData
        Dim isNewProduct As Boolean
        Dim categoryFilename As String = ""
        Dim shopNode As System.Xml.XmlNode
        ' Starts as the shop file, so every category made in the first pass sits directly under
        ' the shop.
        Dim parentCategoryFile As String = sd.GetFileName(True)

        Dim productFilename As String
        Dim product As ProductData
        Dim xmlDoc As System.Xml.XmlDocument
        Dim productfilenames As PelradexLibrary.Collections.KeyedList
        Dim productname As String

        For Each entry As DictionaryEntry In categoryitems
            ' Entries with a blank category name are passed over in both passes.
            If entry.Key <> String.Empty Then
                record = CType(entry.Value, DataRow)
                Dim width As Integer = 0
                ' An entry whose key is its row's column 3 name was added as a top-level name, and
                ' it gets a category named after that column.
                If entry.Key = record(3).ToString Then
                    'only create the parent folder.. since no children are created
                    categoryFilename = shopfolder & "\dat\" & sd.GetNextCategoryKey & ".xml"
                    categoryFilenames.Add(entry.Key, categoryFilename)
                    CategoryData.Create(parentCategoryFile, categoryFilename, record(3))
                    category = New CategoryData(categoryFilename)
                    category.Save()
                    Try
                        categoryFilenames.Add(record(3), categoryFilename)
                    Catch ex As Exception

                    End Try

                End If
            End If
        Next

        For Each entry As DictionaryEntry In categoryitems
            If entry.Key <> String.Empty Then
                record = CType(entry.Value, DataRow)
                Dim width As Integer = 0
                If entry.Key = "" Then
                    'do nothing
                Else
                    ' Only keys that came from column 4, and that differ from their row's column
                    ' 3, become subcategories in this pass.
                    If entry.Key = record(3).ToString Then
                        'do nothing
                    Else
                        categoryFilename = shopfolder & "\dat\" & sd.GetNextCategoryKey & ".xml"
                        categoryFilenames.Add(entry.Key, categoryFilename)
                        parentCategoryFile = ""
                        ' The parent is the top-level file whose key matches this row's column 3.
                        ' With no match, parentCategoryFile stays "", as reset just above.
                        For Each entry2 As DictionaryEntry In categoryFilenames
                            If record(3) = entry2.Key Then
                                parentCategoryFile = entry2.Value
                            End If
                        Next
                        ' The subcategory is named by column 4, the name it is keyed by.
                        CategoryData.Create(parentCategoryFile, categoryFilename, record(4))
                        category = New CategoryData(categoryFilename)
                        category.Save()
                        'change the key to the file path now
                        entry.Key = categoryFilename
                        Try
                            categoryFilenames.Add(record(4), categoryFilename)
                        Catch ex As Exception

                        End Try

                    End If
                End If
            End If
        Next

        parentCategoryFile = ""
        productFilename = ""
        ' The drop-shop layout by column is: 0 name, 2 short description, 5 description, 6
        ' hotspot, 7 image, 10 price, 12 shipping adjustment, 13 stock flag.
        isNewProduct = True
        productfilenames = New PelradexLibrary.Collections.KeyedList

        ' Every row creates a new product file, since isNewProduct is always True here. The category
        ' is found by the column 4 name; with no match, the previous row's category is kept.
        For Each entry As DictionaryEntry In productitems
            record = CType(entry.Value, DataRow)
            For Each entry2 As DictionaryEntry In categoryFilenames
                If entry2.Key.ToString.Equals(record(4).ToString) Then
                    parentCategoryFile = entry2.Value.ToString

                End If
            Next

            If isNewProduct Then
                productFilename = shopfolder & "\dat\" & sd.GetNextProductKey & ".xml"
                ProductData.Create(productFilename, DBNULLS(record(0)), parentCategoryFile)
            End If

            product = New ProductData(productFilename)
            product.SetName(DBNULLS(record(0)).Trim)
            productname = product.GetName
            product.SetShortDescription(DBNULLS(record(2)).Trim)
            product.SetDescription(DBNULLS(record(5)).Trim)
            product.SetHotspot1(DBNULLS(record(6)))
            product.SetImage(DBNULLS(record(7)))
            ' An empty cell leaves its value unset.
            If Not IsDBNull(record(10)) Then product.SetPrice(record(10))
            If Not IsDBNull(record(12)) Then product.SetShippingPriceAdjustment(record(12))
            ' Column 13 is read as an in-stock flag and stored negated. Example: True gives
            ' SetOutOfStock(False).
            If Not IsDBNull(record(13)) Then product.SetOutOfStock(Not record(13))
            product.SetOutOfStockCaption("Out Of Stock")
            product.Save()

        Next

        xmlDoc = New System.Xml.XmlDocument
        xmlDoc.Load(GoApplication.StartupPath & "\config\persist.xml")

        Dim nodeWebRoot As System.Xml.XmlNode
        nodeWebRoot = xmlDoc.SelectSingleNode("/persist/shops")
        shopNode = xmlDoc.CreateElement("shop")
        shopNode.InnerText = sd.GetFileName(True)
        nodeWebRoot.AppendChild(shopNode)
        xmlDoc.Save(GoApplication.StartupPath & "\config\persist.xml")
        created_success = True
    End Sub


    ''' <summary>
    ''' Splits "name;cost;name;cost" into a list keyed by trimmed option names, with trimmed costs
    ''' as values. One trailing ";" is dropped first. Example: "Red;0;Blue;2;" gives Red to "0" and
    ''' Blue to "2". "Red;0;Blue" gives Blue an empty cost, and "" gives an empty list.
    ''' </summary>
    Private Function ParseOptions(ByVal _optionsIn As String) As PelradexLibrary.Collections.KeyedList
        Dim lnewList As New PelradexLibrary.Collections.KeyedList
        Dim lpostname As String = ""
        Dim lpostcost As String = ""

        _optionsIn = _optionsIn.Trim
        If _optionsIn.EndsWith(";") Then
            _optionsIn = _optionsIn.Substring(0, _optionsIn.Length - 1)
        End If
        Do While _optionsIn.Length <> 0
            ' A last name with no cost after it gets an empty cost.
            If _optionsIn.IndexOf(";") = -1 Then _optionsIn &= ";"
            lpostname = _optionsIn.Substring(0, _optionsIn.IndexOf(";"))
            lpostname = lpostname.Trim
            _optionsIn = _optionsIn.Remove(0, _optionsIn.IndexOf(";") + 1)
            ' When no ";" follows the name, the rest of the text is the cost and the loop ends.
            If _optionsIn.IndexOf(";") <> -1 Then
                lpostcost = _optionsIn.Substring(0, _optionsIn.IndexOf(";"))
                lpostcost = lpostcost.Trim
                _optionsIn = _optionsIn.Remove(0, _optionsIn.IndexOf(";") + 1)
            Else
                lpostcost = _optionsIn
                lpostcost = lpostcost.Trim
                _optionsIn = ""
            End If
            lnewList.Add(lpostname, lpostcost)
        Loop

        Return lnewList
    End Function

    Private Sub processCategory(ByVal record() As String)

    End Sub

    ''' <summary>
    ''' sd is assigned only after a build has created the shop file. Before that it holds Nothing.
    ''' </summary>
    Friend Function GetFilename() As String
        Return sd.GetFileName(True)
    End Function

    ''' <summary>
    ''' Returns the name stored in the shop XML. For a CSV import this is column 0 of the first row,
    ''' and for a drop shop it is "DropShop".
    ''' </summary>
    Friend Function GetShopName() As String
        Return sd.GetName
    End Function

End Class
End Namespace
