' Builds a new shop on disk from the first sheet of an Excel workbook. It reads every row into a
' DataSet, copies each into a 14-slot record, and turns the first row into the shop folder and
' shop file. Later rows are sorted into categories (empty price column) or products, keyed by the
' integer in column 1. Categories are written first so products can find their parent file, then
' the shop file is added to persist.xml and created_success is set. The constructor does all this,
' so CreatedStatus, GetFilename and GetShopName only read the result.
Imports PelradexLibrary
Imports System.Xml
Imports System.IO
Imports LorraVik.Forms
Imports LorraVik.Classes
Imports LorraVik.Keys

Namespace Classes
Public Class XLSImport


#Region "Variables"
    ''' <summary>
    ''' Opened from the new shop file while handling the first row; later steps take category and
    ''' product keys from it, and GetFilename and GetShopName read it.
    ''' </summary>
    Private sd As ShopData
    ''' <summary>
    ''' Holds the current row; each row gets a fresh array, because the keyed lists keep references
    ''' to these arrays rather than copies.
    ''' </summary>
    Private record(13) As String
    Private splitter1() As Char = {","c}
    Private reader As StreamReader
    ''' <summary>
    ''' Becomes True only as the last step of BuildShop, so any early exit or caught error leaves it
    ''' False.
    ''' </summary>
    Private created_success As Boolean = False
#End Region

    ''' <summary>
    ''' BuildShop's errors are shown in a dialog instead of being thrown, so callers must check
    ''' CreatedStatus to learn whether the import worked.
    ''' </summary>
    Friend Sub New(ByVal _XlsFile As String)

        Try
            BuildShop(GoApplication.StartupPath & "\Shops", _XlsFile)
        Catch ex As Exception
            SFASK.AskQuestion(ex.ToString, "Error creating shop")
        End Try
        Try
            reader.Close()
        Catch ex As Exception
        End Try

    End Sub

    Friend Function CreatedStatus() As Boolean

        Return created_success

    End Function


    Private Sub BuildShop(ByVal _path As String, ByVal _XlsFile As String)

        Dim parentID As Integer

        Dim shopname As String = ""
        Dim shopFolder As String = ""
        Dim shopfile As String = ""
        Dim catFile As String = ""
        Dim prodFile As String = ""

        Dim categoryIDList As New PelradexLibrary.Collections.KeyedList()
        Dim productIDList As New PelradexLibrary.Collections.KeyedList()
        Dim catList As New PelradexLibrary.Collections.KeyedList()
        Dim createProduct As Boolean = False
        Dim parentCatFile As String = ""

        Try
            ' The Jet 4.0 provider with Excel 8.0 properties opens a .xls workbook, and only the
            ' sheet named Sheet1 is read.
            Dim xlscon As New OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; data source=" & _XlsFile & "; Extended Properties=Excel 8.0;")
            Dim da As New OleDb.OleDbDataAdapter("select * from [Sheet1$]", xlscon)
            Dim ds As New DataSet
            da.Fill(ds)
            xlscon.Close()

            Dim first_row As Boolean = True

            For Each dr As DataRow In ds.Tables(0).Rows

                record = New String(13) {}
                ' Columns missing from short sheets and null cells become empty strings, so later
                ' index lookups and Equals("") tests never see Nothing.
                For col As Integer = 0 To record.Length - 1
                    If col < dr.Table.Columns.Count AndAlso Not IsDBNull(dr(col)) Then
                        record(col) = dr(col).ToString
                    Else
                        record(col) = ""
                    End If
                Next

                shopname = dr(0).trim
                If first_row Then
                    shopFolder = (_path & "\") + dr(0).Trim
                    ' Rejects names that resolve outside the Shops folder, such as "..\x", and an
                    ' empty name that resolves to Shops itself.
                    If Not IsInsideFolder(_path, shopFolder) Then
                        Throw New ArgumentException("Invalid shop name: " & dr(0).Trim)
                    End If
                    If Directory.Exists(shopFolder) Then

                        ' Both No and Cancel abandon the import with nothing created; only Yes
                        ' removes the whole existing folder tree.
                        Dim dlgResult As DialogResult = SFASK.AskQuestion("A folder/shop of that name exists. Delete?", "Delete existing shop", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                        If dlgResult = Windows.Forms.DialogResult.Cancel Then
                            Exit Sub
                        ElseIf dlgResult = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        ElseIf dlgResult = Windows.Forms.DialogResult.Yes Then

                            Try
                                Directory.Delete(shopFolder, True)
                            Catch ex As Exception
                                Dim ErrorTitle As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/class_csv_import/delete_previous_shop", "errors", "caption")
                                Dim ErrorMessage As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/class_csv_import/delete_previous_shop", "errors", "caption")
                                ' PARSEDIR in the language text is replaced with the folder path,
                                ' and the system error message is appended.
                                ErrorMessage = ErrorMessage.Replace("PARSEDIR", shopFolder) & " " & ex.Message
                                SFASK.AskQuestion(ErrorMessage, ErrorTitle)
                                Exit Sub
                            End Try
                        End If
                    End If

                    Directory.CreateDirectory(shopFolder & "\dat")
                    Directory.CreateDirectory(shopFolder & "\web")
                    Directory.CreateDirectory(shopFolder & "\web\common")
                    Directory.CreateDirectory(shopFolder & "\web\images")

                    ' The shop file is named by the next shop key and sits in the dat folder.
                    shopfile = shopFolder & "\dat\" & ShopKeys.GetNextShopKey & ".xml"
                    ShopData.Create(shopfile, dr(0).Trim.ToString)

                    sd = New ShopData(shopfile)

                    sd.SetDescription(record(4).Trim)
                    sd.SetMetatitle(record(5).Trim)
                    sd.SetMetadescription(record(6).Trim)
                    ' A 70-character title is cut to its first 65 characters, while one of exactly
                    ' 66 is kept; the description check below behaves the same way, keeping 150
                    ' and cutting 151 to 149.
                    If sd.GetMetaTitle.Length > 66 Then
                        sd.SetMetatitle(sd.GetMetaTitle.Substring(0, 65))
                    End If
                    If sd.GetMetadescription.Length > 150 Then
                        sd.SetMetadescription(sd.GetMetadescription.Substring(0, 149))
                    End If

                    ' One trailing semicolon is dropped before the rest become commas, so "a;b;"
                    ' is stored as "a,b".
                    If record(7).EndsWith(";") Then record(7) = record(7).Substring(0, record(7).Length - 1)
                    sd.SetKeywords(record(7).Replace(";", ",").Trim)

                    sd.Save(False)

                    ' The shop row is stored under key 0 with the shop file as its file, so rows
                    ' whose column 2 is "0" get the shop as their parent.
                    categoryIDList.Add(0, record)
                    catList.Add(0, shopfile)


                    createProduct = False
                    first_row = False
                Else
                    Try
                        ' If column 1 is not an integer, parentID keeps the previous row's value,
                        ' or 0 for the first data row, and the row is filed under that key.
                        parentID = Integer.Parse(dr(1))
                    Catch ex As Exception
                        Dim title As String = ""
                    End Try
                    ' An empty price column marks a category row; anything in it makes the row a
                    ' product.
                    If record(8).Equals("") Then
                        categoryIDList.Add(parentID, record)
                    Else
                        productIDList.Add(parentID, record)
                    End If
                End If

            Next

        Catch ex As Exception

            ' Any read or setup failure stops the import here, before categories are built;
            ' folders already created are left in place.
            Dim ErrorTitle As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/class_csv_import/csv_read_file", "errors", "title")
            SFASK.AskQuestion(ex.Message, ErrorTitle)
            Exit Sub

        End Try


        ' Iterates in the order the list yields its entries; a category can only find its parent
        ' if the parent's entry was handled earlier and added to catList.
        For Each de As DictionaryEntry In categoryIDList

            record = de.Value

            ' The shop entry, when its column 1 reads 0, is skipped here and stays only as the
            ' parent file under key 0.
            If Not record(1).Equals("0") Then

                ' The last matching key wins; with no match, parentCatFile keeps the file found
                ' for the previous category.
                For Each temp As DictionaryEntry In catList
                    If temp.Key.ToString.Equals(record(2)) Then
                        parentCatFile = temp.Value.ToString
                    End If
                Next

                catFile = shopFolder & "\dat\" & sd.GetNextCategoryKey & ".xml"
                ' Registered before later entries are processed so that child categories further
                ' on can look this file up by key.
                catList.Add(de.Key, catFile)

                CategoryData.Create(parentCatFile, catFile, record(0))

                Dim CategoryItem1 As New CategoryData(catFile)

                CategoryItem1.SetDescription(record(4).Trim)
                CategoryItem1.SetMetaTitle(record(5).Trim)
                CategoryItem1.SetMetadescription(record(6).Trim)

                If CategoryItem1.GetMetaTitle.Length > 66 Then
                    CategoryItem1.SetMetaTitle(CategoryItem1.GetMetaTitle.Substring(0, 65))
                End If
                If CategoryItem1.GetMetadescription.Length > 150 Then
                    CategoryItem1.SetMetadescription(CategoryItem1.GetMetadescription.Substring(0, 149))
                End If

                If record(7).EndsWith(";") Then record(7) = record(7).Substring(0, record(7).Length - 1)
                CategoryItem1.SetKeywords(record(7).Replace(";", ",").Trim)

                CategoryItem1.Save()

            End If

        Next

        ' Clearing these means a first product with no matching category gets an empty parent file
        ' rather than the last category's file.
        catFile = ""
        parentCatFile = ""
        prodFile = ""

        ' Created only on the first repeated option name and then reused, so the repeat choice
        ' made in it carries over to later products.
        Dim dlg As Dialogs.IgnoreOptionRepeatsCSV = Nothing

        For Each de As DictionaryEntry In productIDList

            record = de.Value

            For Each temp As DictionaryEntry In catList
                If temp.Key.ToString.Equals(record(2)) Then
                    parentCatFile = temp.Value.ToString
                End If
            Next

            prodFile = shopFolder & "\dat\" & sd.GetNextProductKey & ".xml"
            ProductData.Create(prodFile, record(0), parentCatFile)

            Dim p As New ProductData(prodFile)
            Dim productName As String = ""
            p.SetName(record(0).Trim)
            productName = p.GetName()
            p.SetShortDescription(record(3).Trim)
            p.SetDescription(record(4).Trim)
            p.SetMetatitle(record(5).Trim)
            p.SetMetadescription(record(6).Trim)

            If p.GetMetatitle.Length > 66 Then
                p.SetMetatitle(p.GetMetatitle.Substring(0, 65))
            End If
            If p.GetMetadescription.Length > 150 Then
                p.SetMetadescription(p.GetMetadescription.Substring(0, 149))
            End If

            ' Products trim the cell before the trailing-semicolon check, so "a;b; " becomes
            ' "a,b", which the category code does not do.
            record(7) = record(7).Trim
            If record(7).EndsWith(";") Then record(7) = record(7).Substring(0, record(7).Length - 1)
            p.SetKeywords(record(7).Replace(";", ",").Trim)

            If Not record(8) = "" Then
                Try
                    ' A value that does not parse is reported using column 1 and the product is
                    ' still saved, without a price.
                    p.SetPrice(Decimal.Parse(record(8)))
                Catch ex As Exception
                    SFASK.AskQuestion("Import Line Incorrect: " & record(1) & vbCr & _
                                      "Expecting Price, Recieved " & record(8))
                End Try
            End If

            If Not record(9) = "" Then
                Try
                    p.SetDefaultQauntity(Integer.Parse(record(9)))
                Catch ex As Exception
                    SFASK.AskQuestion("Import Line Incorrect: " & record(1) & vbCr & _
                                      "Expecting Quantity, Recieved " & record(9))
                End Try
            End If

            If Not record(10) = "" Then
                p.SetImage(record(10))
            End If

            Dim optionName1 As String = ""

            ' The expected format is "Name;key;value;..." and commas are accepted as separators.
            ' For example, "Size,S,Small,M,Medium" gives the name Size with S→Small and M→Medium.
            ' A cell with no separator is a name with no options.
            If Not record(11) = "" Then
                record(11) = record(11).Replace(",", ";")
                ' A cell such as "Colour" becomes "Colour;", giving the name Colour and an empty
                ' remainder, which ParseOptions turns into an empty list.
                If record(11).IndexOf(";") = -1 Then record(11) &= ";"
                optionName1 = record(11).Substring(0, record(11).IndexOf(";"))
                record(11) = record(11).Remove(0, record(11).IndexOf(";") + 1)

                p.SetOptionList1Name(optionName1)
                p.SetOptionList1(ParseOptions(record(11)))
            End If

            If Not record(12) = "" Then
                record(12) = record(12).Replace(",", ";")
                If record(12).IndexOf(";") = -1 Then record(12) &= ";"
                Dim optionName2 As String = record(12).Substring(0, record(12).IndexOf(";"))
                record(12) = record(12).Remove(0, record(12).IndexOf(";") + 1)

                ' When both option lists share a name the second list is not stored, and the
                ' dialog is shown unless its repeat status says to ignore repeats.
                If optionName1.Equals(optionName2) Then
                    If dlg Is Nothing Then
                        dlg = New LorraVik.Dialogs.IgnoreOptionRepeatsCSV
                        dlg.SetProductName(p.GetName)
                        dlg.ShowDialog()
                    Else
                        If dlg.GetRepeatStatus = False Then
                            dlg.SetProductName(p.GetName)
                            dlg.ShowDialog()
                        End If
                    End If
                Else
                    p.SetOptionList2Name(optionName2)
                    p.SetOptionList2(ParseOptions(record(12)))
                End If
            End If
            p.Save()

        Next

        'shops
        Dim xmlPersist As New XmlDocument
        ' persist.xml must exist with a /persist/shops node; otherwise the exception reaches the
        ' constructor's handler and created_success stays False.
        xmlPersist.Load(GoApplication.StartupPath & "\config\persist.xml")

        Dim shopsNode As XmlNode = xmlPersist.SelectSingleNode("/persist/shops")

        Dim shop As XmlNode = xmlPersist.CreateElement("shop")
        shop.InnerText = sd.GetFileName(True)
        shopsNode.AppendChild(shop)
        xmlPersist.Save(GoApplication.StartupPath & "\config\persist.xml")

        created_success = True
    End Sub

#Region "Functions"

    ''' <summary>
    ''' Reads alternating key and value tokens: "S;Small;M;Medium;" loses its trailing semicolon and
    ''' yields S→Small and M→Medium, each trimmed.
    ''' </summary>
    Private Function ParseOptions(ByVal _optionsIn As String) As PelradexLibrary.Collections.KeyedList

        Dim optionsOut As New PelradexLibrary.Collections.KeyedList
        Dim key As String = ""
        Dim value As String = ""

        _optionsIn = _optionsIn.Trim()

        ' Dropping one trailing separator stops a final empty pair from being added; a second
        ' trailing separator would still yield an empty key.
        If _optionsIn.EndsWith(";") Then _optionsIn = _optionsIn.Substring(0, _optionsIn.Length - 1)

        While Not _optionsIn.Length = 0
            ' A last key with no value after it gets an empty value.
            If _optionsIn.IndexOf(";") = -1 Then _optionsIn &= ";"
            key = _optionsIn.Substring(0, _optionsIn.IndexOf(";"))
            key = key.Trim()
            _optionsIn = _optionsIn.Remove(0, _optionsIn.IndexOf(";") + 1)

            If Not _optionsIn.IndexOf(";") = -1 Then
                value = _optionsIn.Substring(0, _optionsIn.IndexOf(";"))
                value = value.Trim()
                _optionsIn = _optionsIn.Remove(0, _optionsIn.IndexOf(";") + 1)
            Else
                value = _optionsIn
                value = value.Trim()
                _optionsIn = ""
            End If

            optionsOut.Add(key, value)

        End While
        Return optionsOut

    End Function

    Private Sub processCategory(ByVal record() As String)

    End Sub

    Private Shared Function IsInsideFolder(ByVal _base As String, ByVal _candidate As String) As Boolean

        ' The base gets exactly one trailing separator, so "Shops2" does not count as inside
        ' "Shops", and comparison ignores case.
        Dim baseFull As String = Path.GetFullPath(_base).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim candidateFull As String = Path.GetFullPath(_candidate).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
        ' Requiring the candidate to be longer rejects the base folder itself, for example
        ' "Shops\" trimmed to "Shops".
        Return candidateFull.Length > baseFull.Length AndAlso candidateFull.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)

    End Function

    Friend Function GetFilename() As String

        ' Needs a shop built by the constructor; if the first row was never processed, sd is
        ' Nothing.
        Return sd.GetFileName(True)

    End Function

    Friend Function GetShopName() As String

        Return sd.GetName()

    End Function

#End Region

End Class
End Namespace
