<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Progress = New System.Windows.Forms.ProgressBar
        Me.install = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.verinst = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.verdispo = New System.Windows.Forms.Label
        Me.Quit = New System.Windows.Forms.Button
        Me.Status = New System.Windows.Forms.ToolStripStatusLabel
        Me.BarreEtat = New System.Windows.Forms.StatusStrip
        Me.BarreEtat.SuspendLayout()
        Me.SuspendLayout()
        '
        'Progress
        '
        Me.Progress.Location = New System.Drawing.Point(12, 24)
        Me.Progress.Name = "Progress"
        Me.Progress.Size = New System.Drawing.Size(377, 23)
        Me.Progress.Step = 1
        Me.Progress.TabIndex = 0
        '
        'install
        '
        Me.install.Location = New System.Drawing.Point(240, 55)
        Me.install.Name = "install"
        Me.install.Size = New System.Drawing.Size(86, 31)
        Me.install.TabIndex = 1
        Me.install.Text = "Installer !"
        Me.install.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ceci mettra a jour les composants du logiciel Lansato 5"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Version du programme Installé :"
        '
        'verinst
        '
        Me.verinst.AutoSize = True
        Me.verinst.Location = New System.Drawing.Point(164, 53)
        Me.verinst.Name = "verinst"
        Me.verinst.Size = New System.Drawing.Size(0, 13)
        Me.verinst.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Version disponible :"
        '
        'verdispo
        '
        Me.verdispo.AutoSize = True
        Me.verdispo.Location = New System.Drawing.Point(109, 68)
        Me.verdispo.Name = "verdispo"
        Me.verdispo.Size = New System.Drawing.Size(0, 13)
        Me.verdispo.TabIndex = 6
        '
        'Quit
        '
        Me.Quit.Location = New System.Drawing.Point(332, 55)
        Me.Quit.Name = "Quit"
        Me.Quit.Size = New System.Drawing.Size(58, 31)
        Me.Quit.TabIndex = 7
        Me.Quit.Text = "Quitter"
        Me.Quit.UseVisualStyleBackColor = True
        '
        'Status
        '
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(0, 17)
        '
        'BarreEtat
        '
        Me.BarreEtat.BackColor = System.Drawing.Color.Gainsboro
        Me.BarreEtat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Status})
        Me.BarreEtat.Location = New System.Drawing.Point(0, 93)
        Me.BarreEtat.Name = "BarreEtat"
        Me.BarreEtat.Size = New System.Drawing.Size(402, 22)
        Me.BarreEtat.TabIndex = 8
        Me.BarreEtat.Text = "StatusStrip1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(402, 115)
        Me.Controls.Add(Me.BarreEtat)
        Me.Controls.Add(Me.Quit)
        Me.Controls.Add(Me.verdispo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.verinst)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.install)
        Me.Controls.Add(Me.Progress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Mise à jour du logiciel Camérail Dalneza"
        Me.BarreEtat.ResumeLayout(False)
        Me.BarreEtat.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Progress As System.Windows.Forms.ProgressBar
    Friend WithEvents install As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents verinst As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents verdispo As System.Windows.Forms.Label
    Friend WithEvents Quit As System.Windows.Forms.Button
    Friend WithEvents Status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BarreEtat As System.Windows.Forms.StatusStrip

End Class
