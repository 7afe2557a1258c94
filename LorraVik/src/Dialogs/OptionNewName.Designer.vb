Namespace Dialogs
    Partial Class OptionNewName

        Private errorProvider1 As System.Windows.Forms.ErrorProvider
        Private errorTimerDisplay As System.Windows.Forms.Timer
        Private errorTimerStart As System.Windows.Forms.Timer
        Private label1 As LorraVik.Controls.SF4_Label
        Private myname As LorraVik.Controls.SF4_TextBox

        Private WithEvents mycancelButton As LorraVik.Controls.SF4_Button
        Private WithEvents buttonCreate As LorraVik.Controls.SF4_Button

        Private components As System.ComponentModel.IContainer

        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.errorProvider1 = New System.Windows.Forms.ErrorProvider(components)
            Me.errorTimerDisplay = New System.Windows.Forms.Timer(components)
            Me.errorTimerStart = New System.Windows.Forms.Timer(components)
            Me.mycancelButton = New LorraVik.Controls.SF4_Button
            Me.buttonCreate = New LorraVik.Controls.SF4_Button
            Me.myname = New LorraVik.Controls.SF4_TextBox
            Me.label1 = New LorraVik.Controls.SF4_Label
            CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'errorProvider1
            '
            Me.errorProvider1.ContainerControl = Me
            '
            'errorTimerDisplay
            '
            Me.errorTimerDisplay.Interval = 3000
            '
            'errorTimerStart
            '
            Me.errorTimerStart.Interval = 10
            '
            'mycancelButton
            '
            Me.mycancelButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.mycancelButton.ColorScheme.DockSiteBackColorGradientAngle = 0
            Me.mycancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.mycancelButton.Location = New System.Drawing.Point(188, 58)
            Me.mycancelButton.Name = "mycancelButton"
            Me.mycancelButton.OnPanel = False
            Me.mycancelButton.Size = New System.Drawing.Size(80, 24)
            Me.mycancelButton.TabIndex = 143
            Me.mycancelButton.text = "&Cancel"
            '
            'buttonCreate
            '
            Me.buttonCreate.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.buttonCreate.ColorScheme.DockSiteBackColorGradientAngle = 0
            Me.buttonCreate.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.buttonCreate.Enabled = False
            Me.buttonCreate.Location = New System.Drawing.Point(106, 58)
            Me.buttonCreate.Name = "buttonCreate"
            Me.buttonCreate.OnPanel = False
            Me.buttonCreate.Size = New System.Drawing.Size(80, 24)
            Me.buttonCreate.TabIndex = 142
            Me.buttonCreate.text = "&Create"
            '
            'myname
            '
            Me.myname.Location = New System.Drawing.Point(4, 26)
            Me.myname.Name = "myname"
            Me.myname.OnPanel = False
            Me.myname.Size = New System.Drawing.Size(264, 20)
            Me.myname.TabIndex = 44
            Me.myname.UseFrameWork = False
            '
            'label1
            '
            Me.label1.BackColor = System.Drawing.Color.Transparent
            Me.label1.Location = New System.Drawing.Point(4, 10)
            Me.label1.Name = "label1"
            Me.label1.Size = New System.Drawing.Size(146, 13)
            Me.label1.TabIndex = 45
            Me.label1.Text = "Option Name"
            '
            'OptionNewName
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(278, 90)
            Me.ControlBox = False
            Me.Controls.Add(Me.mycancelButton)
            Me.Controls.Add(Me.buttonCreate)
            Me.Controls.Add(Me.label1)
            Me.Controls.Add(Me.myname)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "OptionNewName"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "New Option"
            CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class
End Namespace
