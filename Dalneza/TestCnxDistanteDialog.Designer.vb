<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestCnxDistanteDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.WbBrowZ = New System.Windows.Forms.WebBrowser()
        Me.UpnpConfig = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(326, 146)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 25)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Fermer"
        '
        'WbBrowZ
        '
        Me.WbBrowZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WbBrowZ.Location = New System.Drawing.Point(0, 0)
        Me.WbBrowZ.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WbBrowZ.Name = "WbBrowZ"
        Me.WbBrowZ.ScrollBarsEnabled = False
        Me.WbBrowZ.Size = New System.Drawing.Size(405, 180)
        Me.WbBrowZ.TabIndex = 1
        '
        'UpnpConfig
        '
        Me.UpnpConfig.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UpnpConfig.Location = New System.Drawing.Point(204, 146)
        Me.UpnpConfig.Name = "UpnpConfig"
        Me.UpnpConfig.Size = New System.Drawing.Size(116, 25)
        Me.UpnpConfig.TabIndex = 2
        Me.UpnpConfig.Text = "Configurer via Upnp"
        Me.UpnpConfig.Visible = False
        '
        'TestCnxDistanteDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 180)
        Me.Controls.Add(Me.UpnpConfig)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.WbBrowZ)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TestCnxDistanteDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TestCnxDistanteDialog"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As Windows.Forms.Button
    Friend WithEvents WbBrowZ As WebBrowser
    Friend WithEvents UpnpConfig As Button
End Class
