<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configure_Serv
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
        Me.WebBr = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'WebBr
        '
        Me.WebBr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBr.Location = New System.Drawing.Point(0, 0)
        Me.WebBr.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBr.Name = "WebBr"
        Me.WebBr.Size = New System.Drawing.Size(752, 549)
        Me.WebBr.TabIndex = 0
        '
        'Configure_Serv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 549)
        Me.Controls.Add(Me.WebBr)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Configure_Serv"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuration du serveur : "
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebBr As System.Windows.Forms.WebBrowser
End Class
