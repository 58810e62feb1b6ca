<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Config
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DossierEnreg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DossierPhoto = New System.Windows.Forms.TextBox()
        Me.SoundActivated = New System.Windows.Forms.CheckBox()
        Me.FenetreTrsp = New System.Windows.Forms.CheckBox()
        Me.DirectXNeuf = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SALogin = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SAPass = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Dossier des enregistrements"
        '
        'DossierEnreg
        '
        Me.DossierEnreg.Location = New System.Drawing.Point(12, 33)
        Me.DossierEnreg.Name = "DossierEnreg"
        Me.DossierEnreg.Size = New System.Drawing.Size(300, 20)
        Me.DossierEnreg.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Dossier des photos"
        '
        'DossierPhoto
        '
        Me.DossierPhoto.Location = New System.Drawing.Point(12, 80)
        Me.DossierPhoto.Name = "DossierPhoto"
        Me.DossierPhoto.Size = New System.Drawing.Size(300, 20)
        Me.DossierPhoto.TabIndex = 1
        '
        'SoundActivated
        '
        Me.SoundActivated.AutoSize = True
        Me.SoundActivated.Location = New System.Drawing.Point(12, 112)
        Me.SoundActivated.Name = "SoundActivated"
        Me.SoundActivated.TabIndex = 2
        Me.SoundActivated.Text = "Sons activés"
        '
        'FenetreTrsp
        '
        Me.FenetreTrsp.AutoSize = True
        Me.FenetreTrsp.Location = New System.Drawing.Point(12, 135)
        Me.FenetreTrsp.Name = "FenetreTrsp"
        Me.FenetreTrsp.TabIndex = 3
        Me.FenetreTrsp.Text = "Fenêtre transparente"
        '
        'DirectXNeuf
        '
        Me.DirectXNeuf.AutoSize = True
        Me.DirectXNeuf.Location = New System.Drawing.Point(12, 158)
        Me.DirectXNeuf.Name = "DirectXNeuf"
        Me.DirectXNeuf.TabIndex = 4
        Me.DirectXNeuf.Text = "Rendu vidéo DirectX 9"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Login SA"
        '
        'SALogin
        '
        Me.SALogin.Location = New System.Drawing.Point(12, 208)
        Me.SALogin.Name = "SALogin"
        Me.SALogin.Size = New System.Drawing.Size(145, 20)
        Me.SALogin.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(167, 190)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Mot de passe SA"
        '
        'SAPass
        '
        Me.SAPass.Location = New System.Drawing.Point(167, 208)
        Me.SAPass.Name = "SAPass"
        Me.SAPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SAPass.Size = New System.Drawing.Size(145, 20)
        Me.SAPass.TabIndex = 6
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(156, 243)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 7
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(237, 243)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 8
        Me.Cancel_Button.Text = "Annuler"
        '
        'Config
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 278)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.DossierEnreg, Me.Label2, Me.DossierPhoto, Me.SoundActivated, Me.FenetreTrsp, Me.DirectXNeuf, Me.Label3, Me.SALogin, Me.Label4, Me.SAPass, Me.OK_Button, Me.Cancel_Button})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DossierEnreg As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DossierPhoto As System.Windows.Forms.TextBox
    Friend WithEvents SoundActivated As System.Windows.Forms.CheckBox
    Friend WithEvents FenetreTrsp As System.Windows.Forms.CheckBox
    Friend WithEvents DirectXNeuf As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SALogin As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SAPass As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
