<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowCamInfo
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
        Me.TypeCam = New System.Windows.Forms.Label
        Me.Mac = New System.Windows.Forms.Label
        Me.Dns = New System.Windows.Forms.Label
        Me.Ip = New System.Windows.Forms.Label
        Me.PortCommandes = New System.Windows.Forms.Label
        Me.PortVideo = New System.Windows.Forms.Label
        Me.PortWeb = New System.Windows.Forms.Label
        Me.Mod_Btn = New System.Windows.Forms.Button
        Me.avert1 = New System.Windows.Forms.Label
        Me.avert2 = New System.Windows.Forms.Label
        Me.MacChange = New System.Windows.Forms.TextBox
        Me.OkBtn = New System.Windows.Forms.Button
        Me.AnnulerBtn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TypeCam
        '
        Me.TypeCam.AutoSize = True
        Me.TypeCam.Location = New System.Drawing.Point(12, 13)
        Me.TypeCam.Name = "TypeCam"
        Me.TypeCam.Size = New System.Drawing.Size(39, 13)
        Me.TypeCam.TabIndex = 1
        Me.TypeCam.Text = "Label1"
        '
        'Mac
        '
        Me.Mac.AutoSize = True
        Me.Mac.Location = New System.Drawing.Point(12, 42)
        Me.Mac.Name = "Mac"
        Me.Mac.Size = New System.Drawing.Size(39, 13)
        Me.Mac.TabIndex = 2
        Me.Mac.Text = "Label1"
        '
        'Dns
        '
        Me.Dns.AutoSize = True
        Me.Dns.Location = New System.Drawing.Point(12, 65)
        Me.Dns.Name = "Dns"
        Me.Dns.Size = New System.Drawing.Size(39, 13)
        Me.Dns.TabIndex = 3
        Me.Dns.Text = "Label1"
        '
        'Ip
        '
        Me.Ip.AutoSize = True
        Me.Ip.Location = New System.Drawing.Point(12, 81)
        Me.Ip.Name = "Ip"
        Me.Ip.Size = New System.Drawing.Size(39, 13)
        Me.Ip.TabIndex = 4
        Me.Ip.Text = "Label1"
        '
        'PortCommandes
        '
        Me.PortCommandes.AutoSize = True
        Me.PortCommandes.Location = New System.Drawing.Point(12, 120)
        Me.PortCommandes.Name = "PortCommandes"
        Me.PortCommandes.Size = New System.Drawing.Size(39, 13)
        Me.PortCommandes.TabIndex = 6
        Me.PortCommandes.Text = "Label1"
        '
        'PortVideo
        '
        Me.PortVideo.AutoSize = True
        Me.PortVideo.Location = New System.Drawing.Point(12, 104)
        Me.PortVideo.Name = "PortVideo"
        Me.PortVideo.Size = New System.Drawing.Size(39, 13)
        Me.PortVideo.TabIndex = 5
        Me.PortVideo.Text = "Label1"
        '
        'PortWeb
        '
        Me.PortWeb.AutoSize = True
        Me.PortWeb.Location = New System.Drawing.Point(12, 136)
        Me.PortWeb.Name = "PortWeb"
        Me.PortWeb.Size = New System.Drawing.Size(39, 13)
        Me.PortWeb.TabIndex = 7
        Me.PortWeb.Text = "Label1"
        '
        'Mod_Btn
        '
        Me.Mod_Btn.Font = New System.Drawing.Font("Wingdings 2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Mod_Btn.Location = New System.Drawing.Point(122, 36)
        Me.Mod_Btn.Name = "Mod_Btn"
        Me.Mod_Btn.Size = New System.Drawing.Size(22, 22)
        Me.Mod_Btn.TabIndex = 8
        Me.Mod_Btn.Text = "!"
        Me.Mod_Btn.UseVisualStyleBackColor = True
        '
        'avert1
        '
        Me.avert1.AutoSize = True
        Me.avert1.Location = New System.Drawing.Point(8, 8)
        Me.avert1.Name = "avert1"
        Me.avert1.Size = New System.Drawing.Size(159, 13)
        Me.avert1.TabIndex = 9
        Me.avert1.Text = "Attention! Modifier l'adresse mac"
        Me.avert1.Visible = False
        '
        'avert2
        '
        Me.avert2.AutoSize = True
        Me.avert2.Location = New System.Drawing.Point(5, 22)
        Me.avert2.Name = "avert2"
        Me.avert2.Size = New System.Drawing.Size(183, 13)
        Me.avert2.TabIndex = 9
        Me.avert2.Text = " peut rendre votre caméra inutilisable!"
        Me.avert2.Visible = False
        '
        'MacChange
        '
        Me.MacChange.Location = New System.Drawing.Point(12, 43)
        Me.MacChange.Name = "MacChange"
        Me.MacChange.Size = New System.Drawing.Size(296, 20)
        Me.MacChange.TabIndex = 10
        Me.MacChange.Visible = False
        '
        'OkBtn
        '
        Me.OkBtn.Enabled = False
        Me.OkBtn.Location = New System.Drawing.Point(142, 69)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(80, 23)
        Me.OkBtn.TabIndex = 11
        Me.OkBtn.Text = "OK"
        Me.OkBtn.UseVisualStyleBackColor = True
        Me.OkBtn.Visible = False
        '
        'AnnulerBtn
        '
        Me.AnnulerBtn.Location = New System.Drawing.Point(228, 69)
        Me.AnnulerBtn.Name = "AnnulerBtn"
        Me.AnnulerBtn.Size = New System.Drawing.Size(80, 23)
        Me.AnnulerBtn.TabIndex = 12
        Me.AnnulerBtn.Text = "Annuler"
        Me.AnnulerBtn.UseVisualStyleBackColor = True
        Me.AnnulerBtn.Visible = False
        '
        'ShowCamInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(183, 163)
        Me.Controls.Add(Me.AnnulerBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.MacChange)
        Me.Controls.Add(Me.avert2)
        Me.Controls.Add(Me.avert1)
        Me.Controls.Add(Me.Mod_Btn)
        Me.Controls.Add(Me.PortWeb)
        Me.Controls.Add(Me.PortCommandes)
        Me.Controls.Add(Me.PortVideo)
        Me.Controls.Add(Me.Ip)
        Me.Controls.Add(Me.Dns)
        Me.Controls.Add(Me.Mac)
        Me.Controls.Add(Me.TypeCam)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ShowCamInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ShowCamInfo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TypeCam As System.Windows.Forms.Label
    Friend WithEvents Mac As System.Windows.Forms.Label
    Friend WithEvents Dns As System.Windows.Forms.Label
    Friend WithEvents Ip As System.Windows.Forms.Label
    Friend WithEvents PortCommandes As System.Windows.Forms.Label
    Friend WithEvents PortVideo As System.Windows.Forms.Label
    Friend WithEvents PortWeb As System.Windows.Forms.Label
    Friend WithEvents Mod_Btn As System.Windows.Forms.Button
    Friend WithEvents avert1 As System.Windows.Forms.Label
    Friend WithEvents avert2 As System.Windows.Forms.Label
    Friend WithEvents MacChange As System.Windows.Forms.TextBox
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents AnnulerBtn As System.Windows.Forms.Button
End Class
