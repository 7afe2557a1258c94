Namespace Dialogs

    Partial Public Class IgnoreOptionRepeatsCSV
        Inherits System.Windows.Forms.Form

        Private label_message1 As System.Windows.Forms.Label
        Private buttonOK As System.Windows.Forms.Button
        Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
        Private components As System.ComponentModel.IContainer
        Private checkIgnore As System.Windows.Forms.CheckBox

        Public Sub New()
            InitializeComponent()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
            CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.label_message1 = New System.Windows.Forms.Label()
            Me.checkIgnore = New System.Windows.Forms.CheckBox()
            Me.buttonOK = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'label_message1
            '
            Me.label_message1.Location = New System.Drawing.Point(8, 6)
            Me.label_message1.Name = "label_message1"
            Me.label_message1.Size = New System.Drawing.Size(312, 28)
            '
            'checkIgnore
            '
            Me.checkIgnore.AutoSize = True
            Me.checkIgnore.Location = New System.Drawing.Point(8, 38)
            Me.checkIgnore.Name = "checkIgnore"
            Me.checkIgnore.Text = "Don't show this again"
            '
            'buttonOK
            '
            Me.buttonOK.Location = New System.Drawing.Point(245, 36)
            Me.buttonOK.Name = "buttonOK"
            Me.buttonOK.Size = New System.Drawing.Size(75, 23)
            Me.buttonOK.Text = "OK"
            AddHandler Me.buttonOK.Click, AddressOf Me.okButton_Click
            '
            'ErrorProvider1
            '
            Me.ErrorProvider1.ContainerControl = Me
            '
            'IgnoreOptionRepeatsCSV
            '
            Me.ClientSize = New System.Drawing.Size(328, 65)
            Me.Controls.Add(Me.label_message1)
            Me.Controls.Add(Me.checkIgnore)
            Me.Controls.Add(Me.buttonOK)
            Me.AcceptButton = Me.buttonOK
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.Name = "IgnoreOptionRepeatsCSV"
            Me.Text = "Repeated option name"
            CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace
