Partial Class ProductPanel
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer
    Public Product As LorraVik.Classes.ProductData
    Private _DockContainer As DevComponents.DotNetBar.DockContainerItem

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then

            _DockContainer = Nothing
            Product = Nothing
            Me.Controls.Remove(RibbonControl2)
            Me.Controls.Remove(Bar4)
            If RibbonControl2 IsNot Nothing Then RibbonControl2.Dispose()
            If Bar4 IsNot Nothing Then Bar4.Dispose()
            RibbonControl2 = Nothing
            Bar4 = Nothing
            Try
                WebControl1.Dispose()
                WebControl2.Dispose()
                WebControl3.Dispose()
            Catch ex As Exception

            End Try

        End If
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents RibbonControl2 As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents Bar4 As DevComponents.DotNetBar.Bar
    Friend WithEvents WebControl2 As LorraVik.WebControl
    Friend WithEvents WebControl1 As LorraVik.WebControl
    Friend WithEvents WebControl3 As LorraVik.WebControl
End Class
