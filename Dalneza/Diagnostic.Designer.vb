<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Diagnostic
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
        Me.ListDiag = New System.Windows.Forms.ListBox()
        Me.Quitter = New System.Windows.Forms.Button()
        Me.Reload = New System.Windows.Forms.Button()
        Me.DiagProgress = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'ListDiag
        '
        Me.ListDiag.Dock = System.Windows.Forms.DockStyle.Top
        Me.ListDiag.FormattingEnabled = True
        Me.ListDiag.Location = New System.Drawing.Point(0, 0)
        Me.ListDiag.Name = "ListDiag"
        Me.ListDiag.Size = New System.Drawing.Size(298, 173)
        Me.ListDiag.TabIndex = 0
        '
        'Quitter
        '
        Me.Quitter.Location = New System.Drawing.Point(160, 200)
        Me.Quitter.Name = "Quitter"
        Me.Quitter.Size = New System.Drawing.Size(138, 23)
        Me.Quitter.TabIndex = 1
        Me.Quitter.Text = "Quitter"
        Me.Quitter.UseVisualStyleBackColor = True
        '
        'Reload
        '
        Me.Reload.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reload.Location = New System.Drawing.Point(0, 200)
        Me.Reload.Name = "Reload"
        Me.Reload.Size = New System.Drawing.Size(158, 23)
        Me.Reload.TabIndex = 2
        Me.Reload.Text = "Redémarrer"
        Me.Reload.UseVisualStyleBackColor = True
        '
        'DiagProgress
        '
        Me.DiagProgress.Location = New System.Drawing.Point(0, 175)
        Me.DiagProgress.Name = "DiagProgress"
        Me.DiagProgress.Size = New System.Drawing.Size(298, 23)
        Me.DiagProgress.TabIndex = 3
        '
        'Diagnostic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 223)
        Me.ControlBox = False
        Me.Controls.Add(Me.DiagProgress)
        Me.Controls.Add(Me.Reload)
        Me.Controls.Add(Me.Quitter)
        Me.Controls.Add(Me.ListDiag)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Diagnostic"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Diagnostic réseau"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListDiag As System.Windows.Forms.ListBox
    Friend WithEvents Quitter As System.Windows.Forms.Button
    Friend WithEvents Reload As System.Windows.Forms.Button
    Friend WithEvents DiagProgress As System.Windows.Forms.ProgressBar
End Class
