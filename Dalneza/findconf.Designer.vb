<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class findconf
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
        Me.Search = New System.Windows.Forms.TextBox()
        Me.IdentifiantList = New Dalneza.cListbox()
        Me.SuspendLayout()
        '
        'Search
        '
        Me.Search.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Search.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Search.Location = New System.Drawing.Point(0, 0)
        Me.Search.Name = "Search"
        Me.Search.Size = New System.Drawing.Size(202, 28)
        Me.Search.TabIndex = 33
        '
        'IdentifiantList
        '
        Me.IdentifiantList.BackColor = System.Drawing.Color.White
        Me.IdentifiantList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.IdentifiantList.ForeColor = System.Drawing.Color.Black
        Me.IdentifiantList.FormattingEnabled = True
        Me.IdentifiantList.Location = New System.Drawing.Point(0, 31)
        Me.IdentifiantList.Name = "IdentifiantList"
        Me.IdentifiantList.Size = New System.Drawing.Size(202, 299)
        Me.IdentifiantList.TabIndex = 32
        '
        'findconf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(202, 330)
        Me.Controls.Add(Me.Search)
        Me.Controls.Add(Me.IdentifiantList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "findconf"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "findconf"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents IdentifiantList As Dalneza.cListbox
    Friend WithEvents Search As System.Windows.Forms.TextBox
End Class
