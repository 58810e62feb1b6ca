''' <summary>
''' Runs a network check when the window is shown or Reload is clicked. It lists the software
''' version, the system time, and whether the internet, the router and six wifi terminals answer a
''' ping. Both buttons are disabled until the run ends. A failed ping or an exception counts as not
''' visible.
''' </summary>
Public Class Diagnostic

    Private Sub Quitter_Click() Handles Quitter.Click
        Me.Close()
    End Sub

    Private Sub Reload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown, Reload.Click
        Reload.Enabled = False
        Quitter.Enabled = False
        DiagProgress.Value = 0
        ListDiag.Items.Clear()
        Reload.Text = "Diagnostic en cours..."
        ' DoEvents repaints the cleared list and the disabled buttons before the blocking pings
        ' run on the UI thread.
        System.Windows.Forms.Application.DoEvents()
        ListDiag.Items.Add("Version Soft: " & My.Application.Info.Version.ToString)
        DiagProgress.Value = 5
        ' Substring(0, 8) keeps hh:mm:ss and drops the fractional seconds.
        ListDiag.Items.Add("Heure Système: " & Now.TimeOfDay.ToString.Substring(0, 8))
        DiagProgress.Value = 10
        Dim txtinternet As String = "NON"
        Try
            ' Any exception from Ping, such as an unresolvable host, is swallowed and leaves NON.
            If My.Computer.Network.Ping("google.fr") Then txtinternet = "OUI"
        Catch ex As Exception

        End Try
        ListDiag.Items.Add("Connection Internet visible: " & txtinternet)
        DiagProgress.Value = 15
        ' The local network of the router and the wifi terminals, "192.168.1." unless set otherwise.
        Dim reseau As String = Form1.LoadReg("ReseauLocal", "192.168.1.")
        Dim txtrouteur As String = "NON"
        Try
            If My.Computer.Network.Ping(reseau & "1") Then txtrouteur = "OUI"
        Catch ex As Exception

        End Try
        ListDiag.Items.Add("Routeur visible: " & txtrouteur)
        DiagProgress.Value = 20
        Dim txtwifi As String = "Bornes Wifi EXT Visibles: "
        Try
            If My.Computer.Network.Ping(reseau & "116") Then txtwifi &= "116"
        Catch ex As Exception

        End Try
        DiagProgress.Value = 30
        Try
            If My.Computer.Network.Ping(reseau & "117") Then txtwifi &= ",117"
        Catch ex As Exception

        End Try
        DiagProgress.Value = 40
        Try
            If My.Computer.Network.Ping(reseau & "118") Then txtwifi &= ",118"
        Catch ex As Exception

        End Try
        DiagProgress.Value = 50
        Try
            If My.Computer.Network.Ping(reseau & "151") Then txtwifi &= ",151"
        Catch ex As Exception

        End Try
        DiagProgress.Value = 60
        Try
            If My.Computer.Network.Ping(reseau & "152") Then txtwifi &= ",152"
        Catch ex As Exception

        End Try
        DiagProgress.Value = 70
        Try
            If My.Computer.Network.Ping(reseau & "153") Then txtwifi &= ",153"
        Catch ex As Exception

        End Try
        ' For example, if only 117 and 152 answer, the text ends ": ,117,152". Replace removes the
        ' leading comma and a period is added, giving ": 117,152.". If no terminal answers, the
        ' bare label is listed.
        If txtwifi = "Bornes Wifi EXT Visibles: " Then ListDiag.Items.Add(txtwifi) Else ListDiag.Items.Add(txtwifi.Replace(": ,", ": ") & ".")
        DiagProgress.Value = 100
        Reload.Text = "Redémarrer"
        Reload.Enabled = True
        Quitter.Enabled = True
    End Sub

End Class
