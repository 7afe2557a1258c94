' Adds a public Windows Forms timer field to ShopForm, declared WithEvents so Handles clauses can
' bind its events.
Imports System.Data.OleDb
Imports PelradexLibrary
Imports LorraVik.Controls
Imports DevComponents.DotNetBar
Imports LorraVik.CodeDom

Partial Public Class ShopForm
    Inherits SF4BaseForm

    ''' <summary>
    ''' Handlers bound with Handles follow whichever Timer is assigned to this field.
    ''' </summary>
    Public WithEvents timerPopulateShopItems As System.Windows.Forms.Timer
End Class
