Imports LorraVik.Classes
Imports DevComponents.DotNetBar
Imports SF4_FCKEditor

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ProductPanel
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer

    Friend WithEvents combo_related_4 As LorraVik.Controls.SF4_ComboBox
    Friend WithEvents label_related_4 As LorraVik.Controls.SF4_Label
    Friend WithEvents label_rel_xml_3 As LorraVik.Controls.SF4_Label
    Friend WithEvents combo_related_3 As LorraVik.Controls.SF4_ComboBox
    Friend WithEvents label_related_3 As LorraVik.Controls.SF4_Label
    Friend WithEvents label_rel_xml_2 As LorraVik.Controls.SF4_Label
    Friend WithEvents combo_related_2 As LorraVik.Controls.SF4_ComboBox
    Friend WithEvents label_related_2 As LorraVik.Controls.SF4_Label
    Friend WithEvents GroupAdditionalImages As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents buttonImage3 As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonImage2 As LorraVik.Controls.SF4_Button
    Friend WithEvents TextAltImage3 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents LabelAlternativeText3 As LorraVik.Controls.SF4_Label
    Friend WithEvents TextImage3 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents LabelImage3 As LorraVik.Controls.SF4_Label
    Friend WithEvents TextAltImage2 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents LabelAlternativeText2 As LorraVik.Controls.SF4_Label
    Friend WithEvents TextImage2 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents LabelImage2 As LorraVik.Controls.SF4_Label
    Friend WithEvents SF4_Button2 As LorraVik.Controls.SF4_Button
    Friend WithEvents SF4_Button1 As LorraVik.Controls.SF4_Button

#Region " Public Constants and Variables "

    ' Defines the current visible control
    Public CurrentControl As Object

#End Region

#Region " Private Variables "
    ' Defines the current status of the product
    ' 0 = Not Saved
    ' 1 = Saved
    ' 2 = Modified

    ' Defines object for the dock containers

    ' Stores the current option index selected

    ' Flag that defines if the user is switching between products

    ' Flag that defined if the user is switching between custom menus

    ' Variables used for handling the CTRL + Click of the Category Listbox

    ' Flag that defines a new category was added

    ' Stores all of the new categories being added to the product

    ' Stores all of the removed categories from the product

    ' Defines the current option being modified
    Private CurrentSelectedOption As Classes.OptionDetails

#End Region

#Region "Public Events"
    ''' <summary>
    ''' Raising an event with no attached handler does nothing in Visual Basic, so the host may
    ''' leave any of these events unsubscribed without causing an error. Handler signatures are
    ''' fixed by the delegate types named here, so changing a delegate breaks every subscriber.
    ''' </summary>
    Public Event Save As SaveEventHandler
    ''' <summary>
    ''' The host is notified through this event before a save and through PostSave after it.
    ''' Handlers that must see the product before it is written belong on this event, not on
    ''' PostSave.
    ''' </summary>
    Public Event PreSave As PreSaveEventHandler
    Public Event PostSave As PostSaveEventHandler
    ''' <summary>
    ''' This event and PostEdit give the host the same before-and-after notice for edits that
    ''' PreSave and PostSave give for saves.
    ''' </summary>
    Public Event PreEdit As PreEditEventHandler
    Public Event PostEdit As PostEditEventHandler
    Public Event PreCloseForm As PreCloseFormEventHandler
#End Region
End Class
