''' <summary>
''' Opens the settings editing page for the identifier selected in findconf in an embedded browser,
''' sending the stored credentials and a time-based load value in the URL.
''' </summary>
Public Class ConfMaker

    Private Sub ConfMaker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Editer la conf " & findconf.IdentifiantList.SelectedItem
        WebBrowser1.Navigate("http://" & Uri.EscapeDataString(Form1.LoadReg("SALogin", "")) & ":" & Uri.EscapeDataString(Form1.LoadReg("SAPass", "")) & "@settings.example/modify.php?log=" & Uri.EscapeDataString(If(Form1.Login, "")) & "&pas=" & Uri.EscapeDataString(If(Form1.Pass, "")) & "&load=" & Now.TimeOfDay.Minutes & Now.TimeOfDay.Milliseconds & Now.TimeOfDay.Milliseconds)
    End Sub

End Class
