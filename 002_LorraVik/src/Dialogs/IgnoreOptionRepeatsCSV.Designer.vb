Namespace Dialogs

    Partial Public Class IgnoreOptionRepeatsCSV
        Inherits System.Windows.Forms.Form

        Private label_message1 As System.Windows.Forms.Label
        Private buttonOK As System.Windows.Forms.Button
        Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
        Private components As System.ComponentModel.IContainer
        Private checkIgnore As System.Windows.Forms.CheckBox

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            MyBase.Dispose(disposing)
        End Sub

        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
            CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'ErrorProvider1
            '
            Me.ErrorProvider1.ContainerControl = Me
            '
            'IgnoreOptionRepeatsCSV
            '
            Me.ClientSize = New System.Drawing.Size(328, 65)
            Me.Name = "IgnoreOptionRepeatsCSV"
            CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace
