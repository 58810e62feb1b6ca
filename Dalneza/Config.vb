''' <summary>
''' Configuration dialog: the settings Form1 reads with LoadReg and that nothing else writes, shown
''' with the same defaults as their readers.
''' </summary>
Public Class Config

    Private Sub Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DossierEnreg.Text = Form1.LoadReg("DossierEnreg", Application.StartupPath & "\Enregistrements")
        DossierPhoto.Text = Form1.LoadReg("DossierPhoto", Application.StartupPath & "\Photos")
        ' LoadReg returns text, and "True" or "False" converts to the Boolean Checked implicitly.
        SoundActivated.Checked = Form1.LoadReg("SoundActivated", "True")
        FenetreTrsp.Checked = Form1.LoadReg("FenetreTrsp", "True")
        DirectXNeuf.Checked = Form1.LoadReg("DirectXNeuf", "True")
        SALogin.Text = Form1.LoadReg("SALogin", "")
        SAPass.Text = Form1.LoadReg("SAPass", "")
    End Sub

    Private Sub OK_Button_Click() Handles OK_Button.Click
        Form1.SaveReg("DossierEnreg", DossierEnreg.Text)
        Form1.SaveReg("DossierPhoto", DossierPhoto.Text)
        ' SaveReg takes a string, so Checked is stored as "True" or "False", which the loads in
        ' Config_Load read back.
        Form1.SaveReg("SoundActivated", SoundActivated.Checked)
        Form1.SaveReg("FenetreTrsp", FenetreTrsp.Checked)
        Form1.SaveReg("DirectXNeuf", DirectXNeuf.Checked)
        Form1.SaveReg("SALogin", SALogin.Text)
        Form1.SaveReg("SAPass", SAPass.Text)
        ' Runs after the saves so that the menu reflects the new SALogin and SAPass.
        Form1.ConfEditVisible()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without saving, so any edits are discarded.
    ''' </summary>
    Private Sub Cancel_Button_Click() Handles Cancel_Button.Click
        Me.Close()
    End Sub

End Class
