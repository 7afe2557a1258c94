Imports LorraVik
Imports LorraVik.Classes

''' <summary>
''' xUnit runs the classes that share the "ShopForm" collection one after another, never in
''' parallel, so tests that touch the same global settings file cannot interleave.
''' </summary>
<Collection("ShopForm")>
Public Class ProgramPartsTests

    <Fact>
    Public Sub FtpPasswordIsStoredEncryptedAndReadsBack()
        ' NewShop returns the path of a fresh shop XML file, so the test reads and writes nothing
        ' that another test uses.
        Dim file As String = NewShop("Secret")
        Dim shop As New ShopData(file)
        shop.SetFTPPwd("p@ss <word>")
        shop.Save(False)
        ' The raw file text must not contain the plain password, while a second ShopData that
        ' reads the file from disk must give back the exact text, including the < and > characters
        ' that XML has to escape.
        Assert.DoesNotContain("p@ss", IO.File.ReadAllText(file))
        Assert.Equal("p@ss <word>", New ShopData(file).GetFTPPwd())
    End Sub

    <Fact>
    Public Sub ZipFileAddsListsAndExtractsFilesWhereTheyCameFrom()
        ' The "N" GUID format has no dashes, so each run gets its own empty folder and
        ' FileMode.CreateNew below cannot find an archive already there.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim first As String = Path.Combine(folder, "shaa001.xml")
        Dim second As String = Path.Combine(folder, "ca001.xml")
        IO.File.WriteAllText(first, New String("x"c, 1000))
        IO.File.WriteAllText(second, "<category/>")
        Dim archive As String = Path.Combine(folder, "backup.SF4")
        Dim zip As New ZipFile(archive, 4, FileMode.CreateNew)
        zip.Add(first)
        zip.Add(second)
        ' The test fixes the return values of CheckFileExists: 1 for a path that was added and -1
        ' for one that was not.
        Assert.Equal(1, zip.CheckFileExists(second))
        Assert.Equal(-1, zip.CheckFileExists(archive))
        zip.Close()

        ' The archive is reopened for reading, and the entries keep the full paths they were added
        ' under, in the order they were added.
        Dim entries As List(Of ZipEntry) = New ZipFile(archive).Entries
        Assert.Equal(New String() {first, second}, entries.Select(Function(e) e.Name).ToArray())
        Assert.Equal(1000, entries(0).Size)
        Assert.True(entries(0).CompressedSize < 1000)
        ' One file is deleted and the other is changed, so the extraction has to recreate the
        ' first and overwrite the second at their stored paths.
        IO.File.Delete(first)
        IO.File.WriteAllText(second, "changed")
        Call New ZipFile(archive).ExtractAll("")
        Assert.Equal(New String("x"c, 1000), IO.File.ReadAllText(first))
        Assert.Equal("<category/>", IO.File.ReadAllText(second))
        ' A file that is not an archive gives Nothing for Entries rather than an empty list.
        Assert.Null(New ZipFile(first).Entries)
    End Sub

    <Fact>
    Public Sub RecentShopsKeepTheNewestFourWithoutRepeats()
        ResetPersist()
        Assert.Equal(New Object() {"", "", "", ""}, GlobalSettingsData.GetLastShops().ToArray())
        For Each shop As String In {"a.xml", "b.xml", "c.xml", "d.xml", "e.xml", "b.xml"}
            GlobalSettingsData.SetLastLoadedShop(shop)
        Next
        ' After a to e the order is e, d, c, b, and a falls out as the fifth. The second b moves
        ' to the front and its old slot goes, which gives b, e, d, c.
        Assert.Equal(New Object() {"b.xml", "e.xml", "d.xml", "c.xml"}, GlobalSettingsData.GetLastShops().ToArray())
        Assert.Equal("b.xml", GlobalSettingsData.GetLastLoadedShop())
        ' The settings file is reset again so that later tests start from the shipped file.
        ResetPersist()
    End Sub

    <Fact>
    Public Sub IniFileGivesDefaultsUntilWrittenAndKeepsSections()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".lan")
        Dim ini As New IniFile(file)
        Assert.Equal("#Save#", ini.GetString("Shop", "ButtonSave", "#Save#"))
        ini.WriteString("Shop", "ButtonSave", "Save")
        ini.WriteString("Product", "ButtonSave", "Store")
        ' "shop" and "buttonsave" differ from "Shop" and "ButtonSave" only in case. The assertions
        ' below show that these names match regardless of case: the first line adds a key to the
        ' same section, and the second overwrites "Save".
        ini.WriteString("shop", "ButtonOpen", "Open")
        ini.WriteString("Shop", "buttonsave", "Save now")
        ' A new IniFile reads from disk, so the values must have been written to the file and not
        ' only kept in memory.
        Dim reread As New IniFile(file)
        Assert.Equal("Save now", reread.GetString("SHOP", "ButtonSave", ""))
        Assert.Equal("Open", reread.GetString("Shop", "ButtonOpen", ""))
        Assert.Equal("Store", reread.GetString("Product", "ButtonSave", ""))
        ' The Product section exists but lacks this key, so the given default comes back.
        Assert.Equal("none", reread.GetString("Product", "ButtonOpen", "none"))
        IO.File.Delete(file)
    End Sub

End Class
