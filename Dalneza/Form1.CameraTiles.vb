' Handles the camera tiles and their actions on the main form. Pressing a tile darkens it (CamMd).
' Releasing it (CamMu) restores the tile, then either closes the PiP view, toggles the main
' connection through CamConnect, or opens a context menu for that tile. CamNr and CamNrPiP hold
' the main and PiP camera numbers, with 0 meaning none, and ContextMenuCamNr carries the
' right-clicked tile to the menu handlers. EltavikPtzr addresses one server at a time, so each
' start or stop is sent after SetServ to that camera, and steering is then pointed back at the
' camera SendPtzrToCam picks: the PiP camera when Flipped, otherwise the main one.
Imports System.Threading
Imports System.Net

Imports System.Drawing.Drawing2D
Imports AxAXISMEDIACONTROLLib
Imports System.Xml.XPath
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Uses late binding on sender. The tile's name serves as the camera number, both in
    ''' comparisons with CamNr and CamNrPiP and as the key into Endpoint and the other per-camera
    ''' lookups.
    ''' </summary>
    Private Sub CamMu(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) 'camera cliquer
        sender.enabled = True
        ' Puts back the image CamMd saved before it drew the shadow, so this relies on CamMd
        ' having run for the same press.
        sender.backgroundimage = PressedTileImage


        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left click on the tile already shown in PiP closes the PiP: the camera is stopped
            ' and ChfOff is sent, then steering is restored and the PiP player is stopped.
            If sender.name = CamNrPiP Then 'si elle est djà en Pip


                ' EltavikPtzr sends to a single server at a time. It must be pointed at the PiP
                ' camera before it is told to stop.
                EltavikPtzr.SetServ(Endpoint(CamNrPiP), SerialPort(CamNrPiP))
                EltavikPtzr.CamStop(Vx(CamNrPiP))
                EltavikPtzr.ChfOff()



                If Flipped = True Then
                    EltavikPtzr.SetServ(Endpoint(CamNrPiP), SerialPort(CamNrPiP)) 'remet le serv pip si inversion
                Else : EltavikPtzr.SetServ(Endpoint(CamNr), SerialPort(CamNr)) 'remet le serv normal
                End If

                ' Records which camera is being released before CamNrPiP is cleared to 0.
                EventOnCamNr = CamNrPiP


                AxisServPip.Stop()
                CamNrPiP = 0

            ElseIf Not Endpoint(sender.name) = "" Then 'sinon, si pas déja serv
                ' Connects when no main camera is set, or disconnects when its own tile is
                ' clicked, since CamConnect toggles on the player status. Clicking another tile
                ' while one is connected does nothing.
                If CamNr = 0 Or CamNr = sender.name Then 'pas de serv
                    CamConnect(sender.name)
                End If

            End If
        Else
            ' A new menu is built on each right click. ContextMenuCamNr is set first because the
            ' menu handlers take no arguments and read it.
            Dim cms As New ContextMenuStrip


            ContextMenuCamNr = sender.name
            If CamNr = sender.name Or CamNrPiP = sender.name Then cms.Items.Add("Déconnecter sans éteindre la caméra", Nothing, AddressOf DecoWithoutCut)

            If Not Endpoint(sender.name) = "" Then
                ' PiP is offered only when the tile is neither the main nor the PiP camera and no
                ' PiP is active yet.
                If Not CamNrPiP = sender.name And Not CamNr = sender.name And CamNrPiP = 0 Then cms.Items.Add("Voir en PiP", Nothing, AddressOf ShowInPiP)
            End If


            ' Server configuration and camera info are only offered when the SALogin registry
            ' value is non-empty.
            If Not loadreg("SALogin", "") = "" Then
                cms.Items.Add("Configurer le serveur", Nothing, AddressOf ConfigServ)
                cms.Items.Add("Afficher les informations", Nothing, AddressOf ShowCamInfo)
            End If

            cms.Items.Add("Tester la connexion distante", Nothing, AddressOf TestCnxDistante)


            ' Opens the menu at offset (10, 50) inside the tile.
            cms.Show(sender, 10, 50)

        End If
    End Sub

    ''' <summary>
    ''' Stops only the main video and hides the quality controls. Unlike the disconnect branch of
    ''' CamConnect, it sends no CamStop or ChfOff.
    ''' </summary>
    Private Sub DecoWithoutCut()
        EventOnCamNr = CamNr
        AxisServ.Stop()

        CamNr = 0
        DebitVideoTrackBar.Hide()
        QualInfo.Hide()
        Perf.Hide()
        Qual.Hide()
    End Sub

    ''' <summary>
    ''' Saves the tile image, then swaps in a 73x60 copy whose lower half (y 30 to 60) is overlaid
    ''' with the grey resource. This gives the pressed look that CamMu later undoes.
    ''' </summary>
    Private Sub CamMd(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        sender.enabled = True
        PressedTileImage = sender.backgroundimage
        Dim mybmp As New Bitmap(73, 60)
        Dim graph As Graphics = Graphics.FromImage(mybmp)
        graph.CompositingQuality = CompositingQuality.HighQuality

        graph.DrawImage(sender.backgroundimage, 0, 0, 73, 60)

        graph.DrawImage(My.Resources.grey, 0, 30, 73, 30) 'dessiner l'ombre
        graph.Dispose()
        sender.backgroundimage = mybmp
    End Sub

    Public Sub TestCnxDistante() 'teste la connection a distance
        TestCnxDistanteDialog.ShowDialog()
    End Sub

    Private Sub ShowInPiP()
        ' Takes the right-clicked camera as PiP. PiPPercent starts at 10 for the progress display.
        CamNrPiP = ContextMenuCamNr
        PiPPercent = 10
        UpdateIdentifiantProgress(CurrentIdentifiant, False)

        AxisServPip.MediaUsername = Login
        AxisServPip.MediaPassword = Pass
        AxisServPip.MediaURL = SynthMediaURl(CamNrPiP)

        ' Starts the camera through its own server, then points steering back at whichever camera
        ' SendPtzrToCam will target, before playback begins.
        EltavikPtzr.SetServ(Endpoint(CamNrPiP), SerialPort(CamNrPiP))

        EltavikPtzr.CamStart(Vx(CamNrPiP))
        EltavikPtzr.ChfOn(Vx(CamNrPiP))

        If Flipped = True Then
            EltavikPtzr.SetServ(Endpoint(CamNrPiP), SerialPort(CamNrPiP)) 'remet le serv pip si inversion
        Else : EltavikPtzr.SetServ(Endpoint(CamNr), SerialPort(CamNr)) 'remet le serv normal
        End If

        AxisServPip.Play()

    End Sub

    Private Sub Flip_Btn_MD() Handles Flip_Btn.MouseDown
        Flip_Btn.Image = My.Resources.flip_i
    End Sub

    Private Sub Flip_Btn_MU() Handles Flip_Btn.MouseUp
        Flip_Btn.Image = My.Resources.flip
        ' Flipping swaps which player is in front and which camera keyboard commands steer.
        Flipped = StateInverter(Flipped)
        ' The container brought to front last ends on top, so the order of the two calls decides
        ' the stacking. LocateFullAndPip then repositions both players.
        If Flipped = True Then
            AxisServPipContainer.BringToFront()
            AxisContainer.BringToFront()
            EltavikPtzr.SetServ(Endpoint(CamNrPiP), SerialPort(CamNrPiP))
        Else
            AxisContainer.BringToFront()
            AxisServPipContainer.BringToFront()
            EltavikPtzr.SetServ(Endpoint(CamNr), SerialPort(CamNr))
        End If
        LocateFullAndPip()
    End Sub

    Private Sub ConfigServ() 'crèe une fenetre qui affiche la config serv a distance
        Configure_Serv.Show()
        ' Login and password are URL-escaped, so characters such as ':' or '@' in them cannot
        ' break the user part of the URL. The page is opened on the right-clicked camera's web
        ' port.
        Configure_Serv.WebBr.Navigate("http://" & Uri.EscapeDataString(Login) & ":" & Uri.EscapeDataString(Pass) & "@" & Endpoint(ContextMenuCamNr) & ":" & WebPort(ContextMenuCamNr) & "/admin/users.shtml?id=73")
    End Sub


    Private Sub ShowCamInfo() 'crèe une fenetre qui affiche les infos
        ' Fills a modal dialog from the per-camera lookups, all keyed by ContextMenuCamNr.
        Dim infoDialog As New ShowCamInfo

        infoDialog.Nr = ContextMenuCamNr
        infoDialog.Text = "Camera " & ContextMenuCamNr
        infoDialog.TypeCam.Text = "Type: " & Type(ContextMenuCamNr)
        infoDialog.Mac.Text = "Mac: " & MacAdress(ContextMenuCamNr)
        infoDialog.Dns.Text = "Dns: " & Dns(ContextMenuCamNr)
        infoDialog.Ip.Text = "Ip: " & Ip(ContextMenuCamNr)
        infoDialog.PortVideo.Text = "Port Video: " & RtpPort(ContextMenuCamNr)
        infoDialog.PortCommandes.Text = "Port Commandes: " & SerialPort(ContextMenuCamNr)
        infoDialog.PortWeb.Text = "Port Web: " & WebPort(ContextMenuCamNr)

        infoDialog.ShowDialog()
    End Sub


    ''' <summary>
    ''' Sets CamNr first, then acts as a toggle: player status 1 takes the connect path and any
    ''' other status the disconnect path, both using the new CamNr.
    ''' </summary>
    Private Sub CamConnect(ByVal nr As Integer) ' connecte a une camera
        CamNr = nr

        If AxisServ.Status = 1 Then
            AutoConnectDone = True
            Percent = 10
            UpdateIdentifiantProgress(CurrentIdentifiant, False)

            ' The bitrate comes from a registry key made of the selected identifiant followed by
            ' the camera number, for example "A" and 3 give "A3". The sentinel "xyxyxyxy" detects
            ' a missing value. Otherwise the bitrate is derived from DebitUpload in
            ' Confs\<identifiant>.in5, with 4096 when that fails.
            If Not LoadReg(findconf.IdentifiantList.SelectedItem & CamNr, "xyxyxyxy") = "xyxyxyxy" Then
                DebitVideoTrackBar.Value = LoadReg(findconf.IdentifiantList.SelectedItem & CamNr, 4096)

            Else
                Try
                    DebitVideoTrackBar.Value = QualityCalc(ReadConf(CamNr, "DebitUpload", Application.StartupPath & "\Confs\" & findconf.IdentifiantList.SelectedItem & ".in5"))
                Catch ex As Exception
                    DebitVideoTrackBar.Value = 4096
                End Try
            End If


            AxisServ.MediaURL = SynthMediaURl(CamNr)

            ' The camera is started through its own server; steering goes back to the PiP camera
            ' below when Flipped.
            EltavikPtzr.SetServ(Endpoint(CamNr), SerialPort(CamNr))

            EltavikPtzr.CamStart(Vx(CamNr))
            EltavikPtzr.ChfOn(Vx(CamNr))
            ' When the light should be cut, visiona cameras flip port one according to PortOne,
            ' and other types get a Light command. Errors are ignored so the connection still
            ' completes.
            If ShouldCutLight() = True Then
                Try
                    If Type(CamNr).ToLower = "visiona" Then
                        If PortOne = True Then
                            CloseportOne()
                        Else : OpenportOne()
                        End If
                    Else
                        EltavikPtzr.Light(Vx(CamNr))
                    End If

                Catch ex As Exception

                End Try

            End If
            If Flipped = True Then EltavikPtzr.SetServ(Endpoint(CamNrPiP), SerialPort(CamNrPiP)) 'remet le serv pip si inversion

            UpdateIdentifiantProgress(CurrentIdentifiant, False)
            ' Playback starts only after steering has been restored.
            AxisServ.Play()

            CanSound = True
            ' The relay button is hidden while a visiona camera is connected and shown again when
            ' it is disconnected.
            If Type(CamNr).ToLower = "visiona" Then
                Relais1Btn.Visible = False
            Else
                Relais1Btn.Visible = True
            End If
            DebitVideoTrackBar.Show()
            QualInfo.Show()
            Perf.Show()
            Qual.Show()
        Else
            ' Disconnect branch: stops the camera through its own server before the video, and
            ' releases port one on visiona.
            EltavikPtzr.SetServ(Endpoint(CamNr), SerialPort(CamNr))
            EltavikPtzr.CamStop(Vx(CamNr))
            EltavikPtzr.ChfOff()
            If Flipped = True Then EltavikPtzr.SetServ(Endpoint(CamNrPiP), SerialPort(CamNrPiP)) 'remet le serv pip si inversion
            AxisServ.Stop()

            ' Port one is closed on a visiona disconnect whatever its current state.
            If Type(CamNr).ToLower = "visiona" Then
                CloseportOne()
            End If

            If Type(CamNr).ToLower = "visiona" Then
                Relais1Btn.Visible = True
            End If

            ' EventOnCamNr keeps the released camera number before CamNr is cleared.
            EventOnCamNr = CamNr
            CamNr = 0
            DebitVideoTrackBar.Hide()
            QualInfo.Hide()
            Perf.Hide()
            Qual.Hide()

        End If


    End Sub

    Private Sub SlideRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlideRight.Click
        ' Slides the strip left by 72 pixels (36 steps of 2, 5 ms apart). It is allowed while X is
        ' at least (count - 3) * -73 + 73. With 5 tiles the limit is -73, so X goes from 0 to -72,
        ' then to -144, and then stops.
        If (CamContainer.Controls.Count - 3) * -73 + 73 <= CamContainer.Location.X And CamContainer.Controls.Count > 3 And CanMove = True Then 'slide
            ' CanMove blocks a second slide from starting, since DoEvents handles further clicks
            ' during the animation.
            CanMove = False
            SlideRight.Image = My.Resources.flecheD_i
            For i = 1 To 71 Step 2
                CamContainer.Location = New Point(CamContainer.Location.X - 2, 0)
                Thread.Sleep(5)
                Application.DoEvents()
            Next
            SlideRight.Image = My.Resources.flecheD
            CanMove = True

        End If

    End Sub

    Private Sub SlideLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlideLeft.Click
        ' Only allowed after at least one right slide (X below -71). It moves the strip back by
        ' the same 72 pixels, for example from -72 to 0.
        If CamContainer.Location.X < -71 And CamContainer.Controls.Count > 3 And CanMove = True Then 'slide
            CanMove = False
            SlideLeft.Image = My.Resources.flecheG_i
            For i = 1 To 71 Step 2
                CamContainer.Location = New Point(CamContainer.Location.X + 2, 0)
                Thread.Sleep(5)
                Application.DoEvents()
            Next
            CanMove = True
            SlideLeft.Image = My.Resources.flecheG
        End If
    End Sub


    ''' <summary>
    ''' Returns the opposite of value. With no As clause the result is typed Object.
    ''' </summary>
    Public Function StateInverter(ByVal value As Boolean) 'inverse la valeur d'une variable booleene
        If value = True Then
            value = False
        Else
            value = True
        End If
        Return value
    End Function

    ''' <summary>
    ''' Chooses the camera that receives steering commands: the PiP camera when Flipped, otherwise
    ''' the main one. Either can be 0 when nothing is connected.
    ''' </summary>
    Public Function SendPtzrToCam()
        If Flipped = True Then
            Return CamNrPiP
        Else
            Return CamNr
        End If
    End Function

    ''' <summary>
    ''' IsKeyDown is set after the first handled key event, even for unlisted keys, so auto-repeat
    ''' while a key is held sends nothing more. Each command swaps its button to the pressed image,
    ''' and errors are ignored.
    ''' </summary>
    Private Sub MeKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown ' déplacements clavier
        If IsKeyDown = False Then
            Select Case e.KeyCode
                Case Keys.NumPad6, Keys.Right
                    DroiteBtn.Image = My.Resources.droite_
                    Try
                        EltavikPtzr.RightStart(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try

                Case Keys.NumPad4, Keys.Left
                    GaucheBtn.Image = My.Resources.gauche_
                    Try
                        EltavikPtzr.LeftStart(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try

                Case Keys.NumPad8, Keys.Up
                    HautBtn.Image = My.Resources.haut_
                    Try
                        EltavikPtzr.UpStart(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try
                Case Keys.NumPad2, Keys.Down
                    BasBtn.Image = My.Resources.bas_
                    Try
                        EltavikPtzr.DownStart(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try
                Case Keys.NumPad9
                    HautDroiteBtn.Image = My.Resources.diag_haut_droite_
                    Try
                        EltavikPtzr.UpRightStart(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try
                Case Keys.NumPad7
                    HautGaucheBtn.Image = My.Resources.diag_haut_gauche_
                    Try
                        EltavikPtzr.UpLeftStart(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try
                Case Keys.NumPad1
                    BasGaucheBtn.Image = My.Resources.diag_bas_gauche_
                    Try
                        EltavikPtzr.DownLeftStart(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try
                Case Keys.NumPad3
                    BasDroiteBtn.Image = My.Resources.diag_bas_droite_
                    Try
                        EltavikPtzr.DownRightStart(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try
                Case Keys.Subtract, Keys.PageDown
                    ZmoinsBtn.Image = My.Resources.zmoins_
                    Try
                        EltavikPtzr.ZoomMoinsStart(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try
                Case Keys.Add, Keys.PageUp
                    ZplusBtn.Image = My.Resources.zplus_
                    Try
                        EltavikPtzr.ZoomPlusStart(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try
                Case Keys.I, Keys.Divide
                    RailGaucheBtn.Image = My.Resources.railgauche_

                    Try
                        EltavikPtzr.RailLeft(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try
                Case Keys.P, Keys.Multiply
                    RailDroiteBtn.Image = My.Resources.raildroite_
                    Try
                        EltavikPtzr.RailRight(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try
                Case Keys.O, Keys.NumPad0
                    RailStopBtn.Image = My.Resources.railstop_
                    Try
                        EltavikPtzr.RailStop(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try
                Case Keys.E
                    AmpouleBtn.Image = My.Resources.amp_
                    Try
                        ' Port one is toggled when the main camera's type is visiona. Otherwise
                        ' Light goes to the camera SendPtzrToCam selects.
                        If Type(CamNr).ToLower = "visiona" Then
                            If PortOne = True Then
                                CloseportOne()
                            Else : OpenportOne()
                            End If
                        Else
                            EltavikPtzr.Light(Vx(SendPtzrToCam()))
                        End If
                    Catch ex As Exception

                    End Try


                Case Keys.NumPad5, Keys.A
                    AutoBtn.Image = My.Resources.auto_
                    Try
                        EltavikPtzr.Auto(Vx(SendPtzrToCam()))
                    Catch ex As Exception

                    End Try


            End Select
            IsKeyDown = True

        End If
    End Sub

End Class
