' Designer-generated half of a UserControl that lays out the fields for editing a category: ten
' user-string text boxes with labels, an image group with browse and remove buttons, a preview and
' alt text, a description box, three layout radio buttons and ribbon tabs for the image and intro
' pages. It also holds the edited category data, a status value, a dock container reference and a
' panel type string, and declares six save, edit and close events. Dispose frees the designer's
' component container before the base control tears down its handle and child controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CategoryPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True; on the finalizer path this
        ' is skipped, and components stays Nothing if the designer never added any.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, after the container is freed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents SF4_Label10 As LorraVik.Controls.SF4_Label
    Friend WithEvents SF4_Label1 As LorraVik.Controls.SF4_Label
    Friend WithEvents SF4_Label2 As LorraVik.Controls.SF4_Label
    Friend WithEvents SF4_Label3 As LorraVik.Controls.SF4_Label
    Friend WithEvents SF4_Label4 As LorraVik.Controls.SF4_Label
    Friend WithEvents SF4_Label5 As LorraVik.Controls.SF4_Label
    Friend WithEvents GroupUserStrings As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents TextBoxUserString10 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents TextBoxUserString9 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents TextBoxUserString8 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents TextBoxUserString7 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents TextBoxUserString6 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents TextBoxUserString5 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents TextBoxUserString4 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents TextBoxUserString3 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents TextBoxUserString2 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents LabelUserString10 As LorraVik.Controls.SF4_Label
    Friend WithEvents LabelUserString9 As LorraVik.Controls.SF4_Label
    Friend WithEvents LabelUserString8 As LorraVik.Controls.SF4_Label
    Friend WithEvents LabelUserString7 As LorraVik.Controls.SF4_Label
    Friend WithEvents LabelUserString6 As LorraVik.Controls.SF4_Label
    Friend WithEvents LabelUserString5 As LorraVik.Controls.SF4_Label
    Friend WithEvents LabelUserString4 As LorraVik.Controls.SF4_Label
    Friend WithEvents LabelUserString3 As LorraVik.Controls.SF4_Label
    Friend WithEvents LabelUserString2 As LorraVik.Controls.SF4_Label
    Friend WithEvents LabelUserString1 As LorraVik.Controls.SF4_Label
    Friend WithEvents TextBoxUserString1 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents RibbonPanel2 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents CategoryImage As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents group_image_settings As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents text_image_alt As LorraVik.Controls.SF4_TextBox
    Friend WithEvents label_image_alt As LorraVik.Controls.SF4_Label
    Friend WithEvents buttonImageBrowse As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonImageRemove As LorraVik.Controls.SF4_Button
    Friend WithEvents viewimage As System.Windows.Forms.PictureBox
    Friend WithEvents labelnoimage As LorraVik.Controls.SF4_Label
    Friend WithEvents OFDImage As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupDescription As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents txtDescription As LorraVik.Controls.SF4_TextBox
    Friend WithEvents LabelDescription As LorraVik.Controls.SF4_Label
    ''' <summary>
    ''' RadioButtons with AutoCheck clear each other only when they share the same parent container.
    ''' </summary>
    Friend WithEvents LabelAltINCFile As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents LabelAlternativeLayout As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents labelStandardLayout As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents RibbonPanel3 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents CategoryIntro As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents labelInto As LorraVik.Controls.SF4_Label

    ''' <summary>
    ''' Public fields with no property, so callers can replace them at any time and no change
    ''' notification is raised.
    ''' </summary>
    Public Category As Classes.CategoryData
    Public CurrentControl As Object
    ''' <summary>
    ''' Dim at class level makes this Private, and it starts at 0.
    ''' </summary>
    Dim Status As Integer

    ''' <summary>
    ''' Private and Nothing until something assigns it.
    ''' </summary>
    Dim _DockContainer As DevComponents.DotNetBar.DockContainerItem

    Public PanelType As String

    ''' <summary>
    ''' RaiseEvent on any of these does nothing when no handler is attached.
    ''' </summary>
    Public Event Save As SaveEventHandler
    Public Event PreSave As PreSaveEventHandler
    Public Event PostSave As PostSaveEventHandler
    Public Event PreEdit As PreEditEventHandler
    Public Event PostEdit As PostEditEventHandler
    Public Event PreCloseForm As PreCloseFormEventHandler

End Class
