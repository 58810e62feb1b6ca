<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Upnp
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Pb = New System.Windows.Forms.ProgressBar()
        Me.Appliquer_Btn = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ResultList = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'Pb
        '
        Me.Pb.Location = New System.Drawing.Point(12, 193)
        Me.Pb.Name = "Pb"
        Me.Pb.Size = New System.Drawing.Size(154, 23)
        Me.Pb.TabIndex = 1
        '
        'Appliquer_Btn
        '
        Me.Appliquer_Btn.Location = New System.Drawing.Point(172, 193)
        Me.Appliquer_Btn.Name = "Appliquer_Btn"
        Me.Appliquer_Btn.Size = New System.Drawing.Size(75, 23)
        Me.Appliquer_Btn.TabIndex = 2
        Me.Appliquer_Btn.Text = "Appliquer"
        Me.Appliquer_Btn.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(253, 193)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Quitter"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ResultList
        '
        Me.ResultList.Enabled = False
        Me.ResultList.FormattingEnabled = True
        Me.ResultList.Location = New System.Drawing.Point(12, 12)
        Me.ResultList.Name = "ResultList"
        Me.ResultList.Size = New System.Drawing.Size(315, 173)
        Me.ResultList.TabIndex = 4
        '
        'Upnp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 223)
        Me.Controls.Add(Me.ResultList)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Appliquer_Btn)
        Me.Controls.Add(Me.Pb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Upnp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configurer le routeur via Upnp"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pb As ProgressBar
    Friend WithEvents Appliquer_Btn As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents ResultList As ListBox
End Class
