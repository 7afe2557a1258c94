Imports System.Xml

Namespace Classes
''' <summary>
''' Settings kept between runs in config\persist.xml, beside the entries the shop selector keeps
''' there: the shops loaded last (/persist/last_shops, one shop element each, newest first, so the
''' first one is the last loaded shop) and the folder of the last picked image
''' (/persist/last_image_path@path, which the image dialogs read). Missing elements are added.
''' </summary>
Public Class GlobalSettingsData
    ''' <summary>
    ''' The shop form has four recent-shop buttons.
    ''' </summary>
    Private Const LastShopsCount As Integer = 4

    Private Shared ReadOnly Property PersistFile() As String
        Get
            Return GoApplication.StartupPath & "\config\persist.xml"
        End Get
    End Property

    ''' <summary>
    ''' The shop file loaded last, or "" when no shop has been loaded yet.
    ''' </summary>
    Public Shared Function GetLastLoadedShop() As String
        Return GetLastShops()(0).ToString
    End Function

    ''' <summary>
    ''' Always four shop file paths, newest first. A slot without a shop holds "".
    ''' </summary>
    Public Shared Function GetLastShops() As ArrayList
        Dim shops As New ArrayList
        If IO.File.Exists(PersistFile) Then
            Dim doc As New XmlDocument
            doc.Load(PersistFile)
            For Each shopNode As XmlNode In doc.SelectNodes("/persist/last_shops/shop")
                If shops.Count < LastShopsCount Then shops.Add(shopNode.InnerText)
            Next
        End If
        Do While shops.Count < LastShopsCount
            shops.Add("")
        Loop
        Return shops
    End Function

    ''' <summary>
    ''' Puts the shop file first in the recent shops. An earlier entry of the same file is dropped,
    ''' and only the newest four are kept.
    ''' </summary>
    Public Shared Sub SetLastLoadedShop(ByVal _shopFile As String)
        If _shopFile = "" Then Exit Sub
        Dim shops As ArrayList = GetLastShops()
        shops.Remove(_shopFile)
        shops.Insert(0, _shopFile)

        Dim doc As New XmlDocument
        doc.Load(PersistFile)
        Dim listNode As XmlNode = doc.SelectSingleNode("/persist/last_shops")
        If listNode Is Nothing Then
            listNode = doc.DocumentElement.AppendChild(doc.CreateElement("last_shops"))
        End If
        listNode.RemoveAll()
        For i As Integer = 0 To LastShopsCount - 1
            If shops(i).ToString <> "" Then
                listNode.AppendChild(doc.CreateElement("shop")).InnerText = shops(i).ToString
            End If
        Next
        doc.Save(PersistFile)
    End Sub

    ''' <summary>
    ''' Keeps the folder the image dialogs open in next time.
    ''' </summary>
    Public Shared Sub SetLastImagePath(ByVal _path As String)
        Dim doc As New XmlDocument
        doc.Load(PersistFile)
        Dim pathNode As XmlElement = CType(doc.SelectSingleNode("/persist/last_image_path"), XmlElement)
        If pathNode Is Nothing Then
            pathNode = CType(doc.DocumentElement.AppendChild(doc.CreateElement("last_image_path")), XmlElement)
        End If
        pathNode.SetAttribute("path", _path)
        doc.Save(PersistFile)
    End Sub
End Class
End Namespace
