<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SF4message
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SF4message))
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.BDO3 = New LorraVik.Controls.SF4_Button
        Me.BDO2 = New LorraVik.Controls.SF4_Button
        Me.BDO1 = New LorraVik.Controls.SF4_Button
        Me.SF4_Message = New LorraVik.Controls.SF4_Label
        Me.SuspendLayout()
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'BDO3
        '
        Me.BDO3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BDO3.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.BDO3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BDO3.Location = New System.Drawing.Point(321, 139)
        Me.BDO3.Name = "BDO3"
        Me.BDO3.OnPanel = False
        Me.BDO3.Size = New System.Drawing.Size(75, 23)
        Me.BDO3.TabIndex = 4
        Me.BDO3.text = "BDOCancel"
        '
        'BDO2
        '
        Me.BDO2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BDO2.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.BDO2.Location = New System.Drawing.Point(240, 139)
        Me.BDO2.Name = "BDO2"
        Me.BDO2.OnPanel = False
        Me.BDO2.Size = New System.Drawing.Size(75, 23)
        Me.BDO2.TabIndex = 3
        Me.BDO2.text = "BDONo"
        '
        'BDO1
        '
        Me.BDO1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BDO1.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.BDO1.Location = New System.Drawing.Point(159, 139)
        Me.BDO1.Name = "BDO1"
        Me.BDO1.OnPanel = False
        Me.BDO1.Size = New System.Drawing.Size(75, 23)
        Me.BDO1.TabIndex = 2
        Me.BDO1.text = "&Abort"
        '
        'SF4_Message
        '
        Me.SF4_Message.Location = New System.Drawing.Point(16, 35)
        Me.SF4_Message.Name = "SF4_Message"
        Me.SF4_Message.Size = New System.Drawing.Size(380, 101)
        Me.SF4_Message.TabIndex = 1
        Me.SF4_Message.Text = "SF4Message"
        '
        'SF4message
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 170)
        Me.ControlBox = False
        Me.Controls.Add(Me.BDO3)
        Me.Controls.Add(Me.BDO2)
        Me.Controls.Add(Me.BDO1)
        Me.Controls.Add(Me.SF4_Message)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SF4message"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "bdomessage"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SF4_Message As LorraVik.Controls.SF4_Label
    Friend WithEvents BDO1 As LorraVik.Controls.SF4_Button
    Friend WithEvents BDO2 As LorraVik.Controls.SF4_Button
    Friend WithEvents BDO3 As LorraVik.Controls.SF4_Button
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
End Class
