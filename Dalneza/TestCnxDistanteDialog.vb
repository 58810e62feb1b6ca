''' <summary>
''' Dialog that loads a remote test page for the camera picked through Form1.ContextMenuCamNr,
''' passing that camera's web, serial and RTP ports and its DNS name as query parameters. The UPnP
''' button is hidden on every load and shown only when the finished page text contains "pas
''' configuré"; clicking it opens the Upnp dialog.
''' </summary>
Public Class TestCnxDistanteDialog

  Private Sub OK_Button_Click() Handles OK_Button.Click
    Me.Close()
  End Sub

  Private Sub TestCnxDistanteDialog_Load() Handles MyBase.Load
    UpnpConfig.Visible = False
    Me.Text = "Test connexion distante " & Form1.Nom(Form1.ContextMenuCamNr)
    ' If the browser already shows this exact URL, it is refreshed instead of navigated again, so
    ' reopening the dialog reruns the test.
    If WbBrowZ.Url = New Uri("http://www.support-vendor.example/support/testserv/testserv5.php?webport=" + Form1.WebPort(Form1.ContextMenuCamNr) + "&serialport=" + Form1.SerialPort(Form1.ContextMenuCamNr) + "&rtpport=" + Form1.RtpPort(Form1.ContextMenuCamNr) + "&dyndns=" + Form1.Dns(Form1.ContextMenuCamNr)) Then

      WbBrowZ.Refresh()
    Else
      WbBrowZ.Navigate("http://www.support-vendor.example/support/testserv/testserv5.php?webport=" + Form1.WebPort(Form1.ContextMenuCamNr) + "&serialport=" + Form1.SerialPort(Form1.ContextMenuCamNr) + "&rtpport=" + Form1.RtpPort(Form1.ContextMenuCamNr) + "&dyndns=" + Form1.Dns(Form1.ContextMenuCamNr))

    End If
  End Sub

    Private Sub LoadedResult() Handles WbBrowZ.DocumentCompleted
        If WbBrowZ.DocumentText.Contains("pas configuré") Then UpnpConfig.Visible = True
    End Sub

    Private Sub Upnp_Button_Click() Handles UpnpConfig.Click
        Upnp.ShowDialog()
    End Sub


End Class
