Imports System.Xml

Public Class SFHelp

    ''' <summary>
    ''' Each link handler calls Close before acting, so the dialog is dismissed whichever
    ''' destination is chosen.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMain.LinkClicked
        Me.Close()
        Help.ShowHelp(Me, "http://www.storeapp.example")

    End Sub


    Private Sub LinkAdmin_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAdmin.LinkClicked
        Me.Close()
        Help.ShowHelp(Me, "https://orders3.storeapp.example")

    End Sub

    Private Sub LinkKnowledge_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkKnowledge.LinkClicked
        Me.Close()
        Help.ShowHelp(Me, "http://wiki.storeapp.example")

    End Sub

    Private Sub LinkForum_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkForum.LinkClicked
        Me.Close()
        Help.ShowHelp(Me, "http://www.storeapp.example/cgi-bin/yabb/YaBB.pl")

    End Sub

    Private Sub LinkPaymentGateways_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkPaymentGateways.LinkClicked
        Me.Close()
        Help.ShowHelp(Me, "http://www.storeapp.example/payment-gateways.htm")

    End Sub

    Private Sub LinkSeo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkSeo.LinkClicked
        Me.Close()

        Help.ShowHelp(Me, "http://www.storeapp.example/seo.htm")

    End Sub

    Private Sub LinkExplore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkExplore.LinkClicked
        Me.Close()


    End Sub

    Private Sub LinkNewShop_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkNewShop.LinkClicked
        Me.Close()
        GoApplication.Shopform.ShopForm_OpenDocument(True)
    End Sub

    Private Sub LinkShop1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShop1.LinkClicked
        Me.Close()
        ' The number passed selects the recent-shop slot, matching the GetLastShop1 to
        ' GetLastShop4 values that SETUP put on LinkShop1 to LinkShop4.
        GoApplication.Shopform.PushPrevious(1)
    End Sub

    Private Sub LinkShop2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShop2.LinkClicked
        Me.Close()
        GoApplication.Shopform.PushPrevious(2)
    End Sub

    Private Sub LinkShop3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShop3.LinkClicked
        Me.Close()
        GoApplication.Shopform.PushPrevious(3)
    End Sub

    Private Sub LinkShop4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShop4.LinkClicked
        Me.Close()
        GoApplication.Shopform.PushPrevious(4)
    End Sub

    ''' <summary>
    ''' Text and visibility are only ever reduced here, never restored, so this suits a single call
    ''' on a freshly created dialog.
    ''' </summary>
    Public Sub SETUP(ByVal _shopform As ShopForm, ByVal _fromstart As Boolean)
        LinkShop1.Text = _shopform.GetLastShop1()
        LinkShop2.Text = _shopform.GetLastShop2()
        LinkShop3.Text = _shopform.GetLastShop3()
        LinkShop4.Text = _shopform.GetLastShop4()

        ' An empty name means the slot holds no recent shop, so its link is hidden. For example,
        ' with two stored shops, LinkShop3 and LinkShop4 disappear and cannot trigger
        ' PushPrevious(3) or PushPrevious(4).
        If LinkShop1.Text = "" Then
            LinkShop1.Visible = False
        End If
        If LinkShop2.Text = "" Then
            LinkShop2.Visible = False
        End If
        If LinkShop3.Text = "" Then
            LinkShop3.Visible = False
        End If
        If LinkShop4.Text = "" Then
            LinkShop4.Visible = False
        End If
        ' FormClosing tests this visibility, so when the dialog is not opened from start, a ticked
        ' box never writes the preference.
        CheckBoxX1.Visible = _fromstart
    End Sub

    Private Sub SFHelp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CheckBoxX1.Visible And CheckBoxX1.Checked Then
            Dim doc As XmlDocument
            doc = New XmlDocument
            ' The file must already exist and have a persist root. Load reads it, and the root
            ' lookup below reads that root without creating either.
            doc.Load(GoApplication.StartupPath & "\config\persist.xml")


            Dim toolData As XmlNode = doc.SelectSingleNode("/persist/help")
            ' On the first save the help element is created under persist and then selected again,
            ' so toolData refers to the node that was just appended.
            If toolData Is Nothing Then
                Dim nodeweb As XmlNode = doc.CreateElement("help")
                Dim persistNode As XmlNode = doc.SelectSingleNode("/persist")
                persistNode.AppendChild(nodeweb)
                toolData = doc.SelectSingleNode("/persist/help")
            End If

            ' Any earlier text is replaced, so repeated saves leave one help element holding "NO".
            toolData.InnerText = "NO"
            doc.Save(GoApplication.StartupPath & "\config\persist.xml")

        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Close()
        Help.ShowHelp(Me, "http://www.storeapp.example/helpdesk/index.php?a=add")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.Close()
        Help.ShowHelp(Me, "http://www.storeapp.example/themes/index.htm")
    End Sub


End Class
