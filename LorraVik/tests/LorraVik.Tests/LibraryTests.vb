Imports PelradexLibrary.Classes
Imports PelradexLibrary.Collections
Imports PelradexLibrary.Csv

Public Class LibraryTests

    <Fact>
    Public Sub KeyedListKeepsInsertionOrderAndLooksUpByKey()
        ' The option lists of ShopData: rename in place = IndexOf, RemoveAt, Insert at the same index.
        Dim options As New KeyedList
        options.Add("Size", "S")
        options.Add("Colour", "Red")
        options.Add("Material", "Wool")
        Dim i As Integer = options.IndexOf("Colour")
        options.RemoveAt(i)
        options.Insert(i, "Color", "Blue")
        options.Remove("Size")

        Dim keys As New ArrayList
        ' Enumeration yields DictionaryEntry pairs in insertion order, which the joined array
        ' below checks.
        For Each entry As DictionaryEntry In options
            keys.Add(entry.Key & "=" & entry.Value)
        Next
        Assert.Equal(New String() {"Color=Blue", "Material=Wool"}, keys.ToArray(GetType(String)))
        Assert.Equal("Wool", options("Material"))
        Assert.Equal("Blue", options.Item("Color"))
        Assert.False(options.Contains("Colour"))
        Assert.Equal(-1, options.IndexOf("Size"))
        Assert.Equal(2, options.Count)
        Assert.Equal(New Object() {"Blue", "Wool"}, New ArrayList(options.Values).ToArray())
        ' Adding a key that is already present throws ArgumentException instead of replacing its
        ' value.
        Assert.Throws(Of ArgumentException)(Sub() options.Add("Color", "Green"))
    End Sub

    <Fact>
    Public Sub CsvReaderHandlesQuotesCommasAndLineBreaks()
        ' Three records: a header line ending in CRLF, a line ending in a bare LF whose quoted
        ' fields hold a comma and doubled quotes, and a line whose quoted second field spans a
        ' CRLF and whose trailing comma yields an empty third field.
        Dim text As String = "key,name,description" & vbCrLf &
                             "pr1,""Mug, large"",""He said """"hot""""""" & vbLf &
                             ",""Two" & vbCrLf & "lines"","
        ' With False the header line comes back as an ordinary first record, yet FieldCount is
        ' already 3 before any read.
        Dim csv As New CsvReader(New StringReader(text), False)
        Assert.Equal(3, csv.FieldCount)
        Assert.True(csv.ReadNextRecord())
        Assert.Equal("key", csv.Item(0))
        Assert.True(csv.ReadNextRecord())
        Assert.Equal("Mug, large", csv.Item(1))
        Assert.Equal("He said ""hot""", csv.Item(2))
        Assert.True(csv.ReadNextRecord())
        Assert.Equal("", csv.Item(0))
        Assert.Equal("Two" & vbCrLf & "lines", csv.Item(1))
        Assert.Equal("", csv.Item(2))
        Assert.False(csv.ReadNextRecord())

        ' With True the header row is consumed, so the first ReadNextRecord returns the "1" row,
        ' which holds only one of the two fields.
        Dim withHeaders As New CsvReader(New StringReader("a,b" & vbLf & "1" & vbLf), True)
        Assert.Equal(2, withHeaders.FieldCount)
        Assert.True(withHeaders.ReadNextRecord())
        Assert.Equal("1", withHeaders.Item(0))
        ' Asking for the missing second field of a short row throws FormatException.
        Assert.Throws(Of FormatException)(Function() withHeaders.Item(1))
    End Sub

    <Fact>
    Public Sub GetXmlRoundTripsShopFileValues()
        ' A GUID-based name in the temp folder keeps runs apart, and the Finally deletes the file.
        Dim file As String = Path.Combine(Path.GetTempPath(), "sh" & Guid.NewGuid().ToString("N") & ".xml")
        IO.File.WriteAllText(file, "<shop name=""My shop""><ftp><hostname /></ftp><infopages>" &
                             "<page id=""delivery_info"" metatitle="""" metadescription="""" metakeywords="""" /><page id=""about"" /></infopages></shop>")
        Try
            Assert.Equal("My shop", GetXml.GetNameFromXML(file))
            GetXml.SetXmlNodeValue(file, "ftp.example", "/shop/ftp/hostname")
            ' The written XML has no port element, so this call has to create it for the read
            ' below to return "2121".
            GetXml.SetXmlNodeValue(file, "2121", "/shop/ftp/port")
            Assert.Equal("ftp.example", GetXml.GetXmlNodeValue(file, "/shop/ftp/hostname"))
            Assert.Equal("2121", GetXml.GetXmlNodeValue(file, "/shop/ftp/port"))

            ' The tree shows "delivery info"; the publisher and InfoData use "delivery_info".
            GetXml.SetMetaForInfopage(New String() {"Title", "Desc", "Keys"}, file, "delivery info")
            Assert.Equal(New String() {"Title", "Desc", "Keys"}, GetXml.GetMetaForInfopage(file, "delivery_info"))
            ' An id with no matching page gives three empty strings instead of failing.
            Assert.Equal(New String() {"", "", ""}, GetXml.GetMetaForInfopage(file, "missing"))
            GetXml.RemoveInfoPage(file, "about")
            Dim doc As New XmlDocument
            doc.Load(file)
            Assert.Equal(1, doc.SelectNodes("/shop/infopages/page").Count)

            GetXml.AppendNode(doc, "/shop/meta", "")
            GetXml.AppendNode(doc, "/shop/meta/title", "Meta Title")
            ' AppendNode leaves an existing node as it is, so this second title call keeps "Meta
            ' Title".
            GetXml.AppendNode(doc, "/shop/meta/title", "ignored")
            GetXml.AppendAttributeNode(doc, "/shop", "version", "1.0")
            ' An attribute already present is kept, so name stays "My shop".
            GetXml.AppendAttributeNode(doc, "/shop", "name", "other")
            Assert.Equal("Meta Title", doc.SelectSingleNode("/shop/meta/title").InnerText)
            Assert.Equal("1.0", doc.DocumentElement.GetAttribute("version"))
            Assert.Equal("My shop", doc.DocumentElement.GetAttribute("name"))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

End Class
