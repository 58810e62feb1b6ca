''' <summary>
''' Shows a camera's details and lets the user edit its MAC value: the edit button swaps the details
''' for a box filled from the config file, and OK saves the value to that file and to
''' Form1.MacAdress. Nr must be set first, as it picks both the config section and the array slot.
''' </summary>
Public Class ShowCamInfo
    Public Nr As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Mod_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mod_Btn.Click
        ' These are disposed, not hidden, so the details cannot come back without reopening the
        ' form.
        Mod_Btn.Dispose()
        TypeCam.Dispose()
        Mac.Dispose()
        Dns.Dispose()
        Ip.Dispose()
        PortVideo.Dispose()
        PortCommandes.Dispose()
        PortWeb.Dispose()
        Me.Size = New Size(326, 129)
        avert1.Show()
        avert2.Show()
        MacChange.Show()
        OkBtn.Show()
        AnnulerBtn.Show()
        ' The config file is named after the identifier selected in findconf.
        MacChange.Text = Form1.ReadConf(Me.Nr.ToString(), "Mac", Application.StartupPath & "\Confs\" & findconf.IdentifiantList.SelectedItem & ".in5")
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Form1.WriteConf(Me.Nr.ToString(), "Mac", MacChange.Text, Application.StartupPath & "\Confs\" & findconf.IdentifiantList.SelectedItem & ".in5")
        Form1.MacAdress(Nr) = MacChange.Text
        Me.Close()
    End Sub

    Private Sub AnnulerBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnulerBtn.Click
        Me.Close()
    End Sub

    Private Sub MacChange_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MacChange.TextChanged
        ' Only exactly 44 characters enable OK; 43 or 45 disables it.
        If MacChange.Text.Length = 44 Then
            OkBtn.Enabled = True
        Else
            OkBtn.Enabled = False
        End If
    End Sub
End Class
