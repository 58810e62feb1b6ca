' Handles key releases, video stream settings, tooltips and button press feedback for the main
' window. Releasing a movement or zoom key restores that button's image and sends the matching
' halt command to EltavikPtzr. The bandwidth slider picks resolution, compression, frame rate and
' priority; SynthMediaURl builds the stream URL from the same table, and the slider handler gives
' it to AxisServ, then lets VideoSettingsTimer call Play 500 ms after a stop. Mouse down/up
' handlers switch images between pressed and normal, and the controller panel is shown or hidden
' by adding or removing 249 pixels of width.
Imports System.Net.Sockets, System.Text, System.Net, System.Drawing, System.Timers, System.Math, Microsoft.Win32, System.Runtime.Serialization


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Undoes what a key press started: IsKeyDown is cleared, the released key's button gets its
    ''' normal image back and, for movement and zoom keys, the halt command for that direction goes
    ''' to the camera that Vx(SendPtzrToCam) returns.
    ''' </summary>
    Private Sub MeKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        IsKeyDown = False
        Select Case e.KeyCode
            Case Keys.Right, Keys.NumPad6
                DroiteBtn.Image = My.Resources.droite
                ' A failed halt call is swallowed, so the button image is already restored even
                ' when the camera never gets the stop.
                Try
                    EltavikPtzr.RightHalt(Vx(SendPtzrToCam))
                Catch ex As Exception

                End Try
            Case Keys.Left, Keys.NumPad4
                GaucheBtn.Image = My.Resources.gauche
                Try
                    EltavikPtzr.LeftHalt(Vx(SendPtzrToCam))
                Catch ex As Exception

                End Try
            Case Keys.Up, Keys.NumPad8
                HautBtn.Image = My.Resources.haut
                Try
                    EltavikPtzr.UpHalt(Vx(SendPtzrToCam))
                Catch ex As Exception

                End Try
            Case Keys.Down, Keys.NumPad2
                BasBtn.Image = My.Resources.bas
                Try
                    EltavikPtzr.DownHalt(Vx(SendPtzrToCam))
                Catch ex As Exception

                End Try
            Case Keys.NumPad9
                HautDroiteBtn.Image = My.Resources.diag_haut_droite
                Try
                    EltavikPtzr.UpRightHalt(Vx(SendPtzrToCam))
                Catch ex As Exception

                End Try
            Case Keys.NumPad7
                HautGaucheBtn.Image = My.Resources.diag_haut_gauche
                Try
                    EltavikPtzr.UpLeftHalt(Vx(SendPtzrToCam))
                Catch ex As Exception

                End Try
            Case Keys.NumPad1
                BasGaucheBtn.Image = My.Resources.diag_bas_gauche
                Try
                    EltavikPtzr.DownLeftHalt(Vx(SendPtzrToCam))
                Catch ex As Exception

                End Try
            Case Keys.NumPad3
                BasDroiteBtn.Image = My.Resources.diag_bas_droite
                Try
                    EltavikPtzr.DownRightHalt(Vx(SendPtzrToCam))
                Catch ex As Exception

                End Try
            Case Keys.PageDown, Keys.Subtract
                ZmoinsBtn.Image = My.Resources.zmoins
                Try
                    EltavikPtzr.ZoomMoinsHalt(Vx(SendPtzrToCam))
                Catch ex As Exception

                End Try
            Case Keys.PageUp, Keys.Add
                ZplusBtn.Image = My.Resources.zplus
                Try
                    EltavikPtzr.ZoomPlusHalt(Vx(SendPtzrToCam))
                Catch ex As Exception
                End Try
            ' The rail, lighting and auto keys only get their normal image back here; no halt
            ' command is sent for them on release.
            Case Keys.I, Keys.Divide
                RailGaucheBtn.Image = My.Resources.railgauche
            Case Keys.P, Keys.Multiply
                RailDroiteBtn.Image = My.Resources.raildroite
            Case Keys.O, Keys.NumPad0
                RailStopBtn.Image = My.Resources.railstop
            Case Keys.E
                AmpouleBtn.Image = My.Resources.amp
            Case Keys.A, Keys.NumPad5
                AutoBtn.Image = My.Resources._auto
            ' Space calls RealMaximize on every release, while Escape below calls it only when
            ' AxisServ reports full screen, so Escape can leave full screen but never enter it.
            Case Keys.Space
                RealMaximize()

            Case Keys.Escape

                If AxisServ.FullScreen = True Then
                    RealMaximize()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Builds the RTSP URL for camera nr from the bandwidth slider. Low bands favour frame rate
    ''' at CIF; from 512 up the stream favours quality.
    ''' </summary>
    Public Function SynthMediaURl(ByVal nr As Integer) As String
        ' With a slider value outside every case, resolution and priority stay empty and fps and
        ' compression stay 0, and the URL is built from those defaults.
        Dim resolutionvar As String = ""
        Dim framenumber As Integer
        Dim compressionvar As Integer
        Dim prioritevar As String = ""

        ' This table must match the one in DebitVideoTrackBar_Scroll, which shows the same values
        ' in its tooltip. For example, 600 gives 2CIF, compression 10, 12 fps and quality
        ' priority.
        Select Case DebitVideoTrackBar.Value
            Case 0 To 63
                resolutionvar = "CIF"
                compressionvar = 80
                framenumber = 5
                prioritevar = "framerate"
            Case 64 To 127
                resolutionvar = "CIF"
                compressionvar = 40
                framenumber = 5
                prioritevar = "framerate"
            Case 128 To 255
                resolutionvar = "CIF"
                compressionvar = 30
                framenumber = 5
                prioritevar = "framerate"
            Case 256 To 511
                resolutionvar = "CIF"
                compressionvar = 20
                framenumber = 5
                prioritevar = "framerate"
            Case 512 To 1023
                resolutionvar = "2CIF"
                compressionvar = 10
                framenumber = 12
                prioritevar = "quality"
            Case 1024 To 3071
                resolutionvar = "2CIF"
                compressionvar = 0
                framenumber = 25
                prioritevar = "quality"
            Case 3072 To 4096
                resolutionvar = "4CIF"
                compressionvar = 0
                framenumber = 25
                prioritevar = "quality"
        End Select


        ' Continuing the example of 600, the query becomes
        ' videocodec=h264&resolution=2CIF&videomaxbitrate=600&fps=12&compression=10&priority=quality&videokeyframeinterval=30;
        ' the slider value goes in unchanged as the bitrate.
        Dim mediaurl As String = "axrtsp://" & Endpoint(nr) & ":" & RtpPort(nr) & "/axis-media/media.amp?videocodec=h264&resolution=" & resolutionvar _
        & "&videomaxbitrate=" & DebitVideoTrackBar.Value _
        & "&fps=" & framenumber _
        & "&compression=" & compressionvar _
        & "&priority=" & prioritevar _
        & "&videokeyframeinterval=30"

        ' Every call also replaces the clipboard contents with the URL.
        My.Computer.Clipboard.SetText(mediaurl)
        Return mediaurl
    End Function


    ''' <summary>
    ''' Runs on every ValueChanged, not only on scrolling. It updates the QualInfo label and
    ''' tooltip, gives AxisServ the new URL and credentials, restarts playback when needed, and
    ''' saves the value.
    ''' </summary>
    Private Sub DebitVideoTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles DebitVideoTrackBar.ValueChanged
        Dim framenumber As Integer
        Dim resolutionvar As String = ""
        Dim compressionvar As Integer
        Dim prioritevar As String = ""

        ' Same bands as SynthMediaURl, but the top value 4096 has its own case that only changes
        ' the label to MAX; the stream settings for it equal those of 3072 To 4095.
        Select Case DebitVideoTrackBar.Value
            Case 0 To 63
                resolutionvar = "CIF"
                compressionvar = 80
                framenumber = 5
                prioritevar = "framerate"
                QualInfo.Text = "Numeris"
            Case 64 To 127
                resolutionvar = "CIF"
                compressionvar = 40
                framenumber = 5
                prioritevar = "framerate"
                QualInfo.Text = "Satellite"
            Case 128 To 255
                resolutionvar = "CIF"
                compressionvar = 30
                framenumber = 5
                prioritevar = "framerate"
                QualInfo.Text = "Wimax"
            Case 256 To 511
                resolutionvar = "CIF"
                compressionvar = 20
                framenumber = 5
                prioritevar = "framerate"
                QualInfo.Text = "ReADSL"
            Case 512 To 1023
                resolutionvar = "2CIF"
                compressionvar = 10
                framenumber = 12
                prioritevar = "quality"
                QualInfo.Text = "ADSL"
            Case 1024 To 3071
                resolutionvar = "2CIF"
                compressionvar = 0
                framenumber = 25
                prioritevar = "quality"
                QualInfo.Text = "LOCAL"
            Case 3072 To 4095
                resolutionvar = "4CIF"
                compressionvar = 0
                framenumber = 25
                prioritevar = "quality"
                QualInfo.Text = "LOCAL HD"
            Case 4096
                resolutionvar = "4CIF"
                compressionvar = 0
                framenumber = 25
                prioritevar = "quality"
                QualInfo.Text = "MAX"
        End Select

        ' The tooltip shows the slider value as the bitrate in kbs, e.g. 600 gives "Resolution:
        ' 2CIF / Debit Video: 600 kbs / Compression:10 / Ips: 12".
        CommandeTip.SetToolTip(DebitVideoTrackBar, "Resolution: " & resolutionvar & " / Debit Video: " & DebitVideoTrackBar.Value & " kbs / Compression:" & compressionvar & " / Ips: " & framenumber)


        ' AutoStart is switched off first, so setting MediaURL does not start the stream itself;
        ' playback only resumes through the timer below.
        If AxisServ.Created = True Then
            AxisServ.AutoStart = False
            AxisServ.MediaUsername = Login
            AxisServ.MediaPassword = Pass
            AxisServ.MediaURL = SynthMediaURl(CamNr)
            ' Only when Status equals one of these two values is the stream stopped and a restart
            ' scheduled. Stop before Start resets the countdown, so Play comes 500 ms after the
            ' latest restart.
            If AxisServ.Status = 263171 Or AxisServ.Status = 1027 Then
                AxisServ.Stop()
                VideoSettingsTimer.Interval = 500
                VideoSettingsTimer.Stop()
                VideoSettingsTimer.Start()
            End If
        End If
        ' The key is the selected identifiant with the camera number appended, so each camera of
        ' each identifiant keeps its own bandwidth.
        SaveReg(findconf.IdentifiantList.SelectedItem & (CamNr), DebitVideoTrackBar.Value)
    End Sub
    ''' <summary>
    ''' One-shot: the timer is stopped before Play, so each scheduled restart calls Play only once.
    ''' </summary>
    Public Sub videosettings_apply() Handles VideoSettingsTimer.Tick
        VideoSettingsTimer.Stop()
        AxisServ.Play()
    End Sub




    Private Sub Configuration_Click() Handles ConfigurationToolStripMenuItem.Click
        Config.Show()
    End Sub

    ''' <summary>
    ''' Each hover handler sets the tooltip text again for its control; SetToolTip replaces any
    ''' earlier text for that control.
    ''' </summary>
    Private Sub FlipBtn_Hover() Handles Flip_Btn.MouseHover
        CommandeTip.SetToolTip(Flip_Btn, "Intervertir Plein Ecran & PiP")
    End Sub

    Private Sub SlideRightBtn_Hover() Handles SlideRight.MouseHover
        CommandeTip.SetToolTip(SlideRight, "Caméras suivantes")
    End Sub


    Private Sub SlideLeftBtn_Hover() Handles SlideLeft.MouseHover
        CommandeTip.SetToolTip(SlideLeft, "Caméras précédentes")
    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it only runs for controls it is attached to at run time, and uses
    ''' sender as the tooltip target.
    ''' </summary>
    Public Sub CamMouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        CommandeTip.SetToolTip(sender, "Cliquez pour vous connecter")
    End Sub

    ''' <summary>
    ''' Also runs on hover, so the tooltip always shows the current percentage; the output volume is
    ''' written again on each hover.
    ''' </summary>
    Private Sub Volume_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolumeTrackBar.ValueChanged, VolumeTrackBar.MouseHover
        SoundObject.Volume = VolumeTrackBar.Value
        CommandeTip.SetToolTip(VolumeTrackBar, "Volume: " & VolumeTrackBar.Value & " %")
    End Sub

    ''' <summary>
    ''' Only the tooltip follows this slider; nothing here applies the microphone level.
    ''' </summary>
    Private Sub VolumeMic_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolumeMicTrackBar.ValueChanged, VolumeMicTrackBar.MouseHover
        CommandeTip.SetToolTip(VolumeMicTrackBar, "Volume Micro: " & VolumeMicTrackBar.Value & " %")
    End Sub

    Private Sub Qual_Hover() Handles Qual.MouseHover
        CommandeTip.SetToolTip(Qual, "Qualité")
    End Sub
    Private Sub Perf_Hover() Handles Perf.MouseHover
        CommandeTip.SetToolTip(Perf, "Fluidité")
    End Sub

    Private Sub DroiteBtn_Hover() Handles DroiteBtn.MouseHover
        CommandeTip.SetToolTip(DroiteBtn, "Tourelle Droite")
    End Sub
    Private Sub GaucheBtn_Hover() Handles GaucheBtn.MouseHover
        CommandeTip.SetToolTip(GaucheBtn, "Tourelle Gauche")
    End Sub
    Private Sub HautBtn_Hover() Handles HautBtn.MouseHover
        CommandeTip.SetToolTip(HautBtn, "Tourelle Haut")
    End Sub
    Private Sub BasBtn_Hover() Handles BasBtn.MouseHover
        CommandeTip.SetToolTip(BasBtn, "Tourelle Bas")
    End Sub
    Private Sub BasDroiteBtn_Hover() Handles BasDroiteBtn.MouseHover
        CommandeTip.SetToolTip(BasDroiteBtn, "Tourelle Bas Droite")
    End Sub
    Private Sub BasGaucheBtn_Hover() Handles BasGaucheBtn.MouseHover
        CommandeTip.SetToolTip(BasGaucheBtn, "Tourelle Bas Gauche")
    End Sub

    Private Sub HautDroiteBtn_Hover() Handles HautDroiteBtn.MouseHover
        CommandeTip.SetToolTip(HautDroiteBtn, "Tourelle Haut Droite")
    End Sub
    Private Sub HautGaucheBtn_Hover() Handles HautGaucheBtn.MouseHover
        CommandeTip.SetToolTip(HautGaucheBtn, "Tourelle Haut Gauche")
    End Sub
    Private Sub RailGaucheBtn_Hover() Handles RailGaucheBtn.MouseHover
        CommandeTip.SetToolTip(RailGaucheBtn, "Rail Gauche")
    End Sub

    Private Sub RailDroiteBtn_Hover() Handles RailDroiteBtn.MouseHover
        CommandeTip.SetToolTip(RailDroiteBtn, "Rail Droite")
    End Sub

    Private Sub RailStopBtn_Hover() Handles RailStopBtn.MouseHover
        CommandeTip.SetToolTip(RailStopBtn, "Rail Stop")
    End Sub

    Private Sub AutoBtn_Hover() Handles AutoBtn.MouseHover
        CommandeTip.SetToolTip(AutoBtn, "Mode Auto")
    End Sub

    Private Sub AmpouleBtn_Hover() Handles AmpouleBtn.MouseHover
        CommandeTip.SetToolTip(AmpouleBtn, "Eclairage")
    End Sub
    Private Sub parlerBtn_Hover() Handles ParlerBtn.MouseHover
        CommandeTip.SetToolTip(ParlerBtn, "Parler")
    End Sub

    Private Sub ZPlusBtn_Hover() Handles ZplusBtn.MouseHover
        CommandeTip.SetToolTip(ZplusBtn, "Zoom Plus")
    End Sub
    Private Sub ZMoinsBtn_Hover() Handles ZmoinsBtn.MouseHover
        CommandeTip.SetToolTip(ZmoinsBtn, "Zoom Moins")
    End Sub

    ''' <summary>
    ''' The button is split along the line X = Y + 7: points right of it (e.g. X=20, Y=5, since 20
    ''' &gt; 12) are the full-screen part, and the others are the show-controls part, which gets a
    ''' tooltip only while the controller is hidden.
    ''' </summary>
    Private Sub Maximize_Btn(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MaximizeButton.MouseMove
        If e.Location.X > 7 + e.Location.Y Then
            CommandeTip.SetToolTip(MaximizeButton, "Plein Ecran")
        ElseIf Controleur.Width = 0 Then
            CommandeTip.SetToolTip(MaximizeButton, "Afficher les commandes")
        End If
    End Sub

    Private Sub OpenCloseController_Hover() Handles OpenCloseController.MouseHover
        CommandeTip.SetToolTip(OpenCloseController, "Masquer les commandes")
    End Sub

    Private Sub RatioLock_Hover() Handles RatioLock_Btn.MouseHover
        If RatioLock = True Then
            CommandeTip.SetToolTip(RatioLock_Btn, "Débloquer l'affichage proportionnel")
        Else
            CommandeTip.SetToolTip(RatioLock_Btn, "Bloquer l'affichage proportionnel")
        End If
    End Sub

    Public Sub FileSystem_Changed() Handles FileSystemWatch.Changed, FileSystemWatch.Created, FileSystemWatch.Deleted, FileSystemWatch.Renamed
        ' Hidden, the popup's selection is the loaded identifiant; it lists Confs again as it shows.
        If findconf.Visible Then findconf.PopulateIdentifiant()
    End Sub


    ''' <summary>
    ''' Draws the 202×28 identifiant bar: background, a green fill Percent wide (Percent 50 gives
    ''' Round(50*202/100) = 101 px), a 7 px PiP strip along the bottom scaled the same way from
    ''' PiPPercent, and a PiP icon once that reaches 100.
    ''' </summary>
    Public Sub UpdateIdentifiantProgress(ByVal identifiant As String, ByVal mousedown As Boolean)
        ' Cuts the name to 20 characters so it fits the bar; a Nothing identifiant throws here and
        ' is ignored, and the later text steps then fail too.
        Try
            If identifiant.Length > 20 Then
                identifiant = identifiant.Substring(0, 20)
            End If
        Catch
        End Try
        Dim identifiantimage As New Bitmap(202, 28)
        Dim graphic As Graphics = Graphics.FromImage(identifiantimage)
        graphic.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        graphic.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        graphic.DrawImage(My.Resources.fondidentifiant, 0, 0, 202, 28)
        graphic.DrawImage(My.Resources.fondidentifiantgreen, 0, 0, CInt(Round(Percent * 202 / 100)), 28)
        If PiPPercent > 0 Then
            graphic.DrawImage(My.Resources.fondidentifiantpipgreen, 0, 21, CInt(Round(PiPPercent * 202 / 100)), 7)
        End If
        If PiPPercent = 100 Then
            graphic.DrawImage(My.Resources.pip, 98, 22, 9, 4)
        End If
        Dim nameFont As New Drawing.Font("Courier New", 15, FontStyle.Bold, GraphicsUnit.Pixel)
        ' The pressed look moves the arrow and text down one pixel and greys the text, so mouse
        ' down and up together look like a click.
        If mousedown = False Then
            graphic.DrawImage(My.Resources.identifiantfleche, 180, 10, 14, 8)
            Try
                ' Capitalises only the first letter; an empty name makes Substring throw, and then
                ' no text is drawn.
                graphic.DrawString(identifiant.ToUpper.Substring(0, 1) + identifiant.ToLower.Substring(1), nameFont, Brushes.Black, 5, 4)
            Catch
            End Try
        Else
            graphic.DrawImage(My.Resources.identifiantfleche, 180, 11, 14, 8)
            Try
                graphic.DrawString(identifiant.ToUpper.Substring(0, 1) + identifiant.ToLower.Substring(1), nameFont, Brushes.DimGray, 5, 5)
            Catch
            End Try
        End If
        ' If the name cannot be formatted (empty or Nothing), the title falls back to the bare
        ' application name.
        Try
            Me.Text = identifiant.ToUpper.Substring(0, 1) + identifiant.ToLower.Substring(1) & " - Camérail Dalneza"
        Catch
            Me.Text = "Camérail Dalneza"
        End Try
        ' The bitmap stays alive as the control's background image, in place of the previous one.
        graphic.Dispose()
        nameFont.Dispose()
        If IdentifiantProgress.BackgroundImage IsNot Nothing Then IdentifiantProgress.BackgroundImage.Dispose()
        IdentifiantProgress.BackgroundImage = identifiantimage
    End Sub

    Private Sub IdentifiantProgress_MouseDown() Handles IdentifiantProgress.MouseDown
        UpdateIdentifiantProgress(CurrentIdentifiant, True)
    End Sub

    Private Sub IdentifiantProgress_Mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IdentifiantProgress.MouseUp
        UpdateIdentifiantProgress(CurrentIdentifiant, False)
        ' Turns the bar's position into screen coordinates by adding the form, Controleur and
        ' control offsets, then moves 8 px right and 30 px down, so the findconf popup opens just
        ' below the bar.
        findconf.Location = New Point(8 + Me.Location.X + Controleur.Location.X + Me.IdentifiantProgress.Location.X, 30 + Me.Location.Y + Controleur.Location.Y + Me.IdentifiantProgress.Location.Y)
        findconf.Show()
    End Sub


    Private Sub MenuEtoile_MD() Handles MenuEtoile.MouseDown
        MenuEtoile.Image = My.Resources.menustar_i
    End Sub

    Private Sub MenuEtoile_MU() Handles MenuEtoile.MouseUp
        MenuEtoile.Image = My.Resources.menustar
        ' Right-aligns the context menu with the star button by subtracting the menu's width (plus
        ' 6 px) and opening it 58 px below the button's top.
        ContextMenuEtoile.Show(Me.Location.X + Controleur.Location.X + MenuEtoile.Location.X - ContextMenuEtoile.Width + 6, Me.Location.Y + Controleur.Location.Y + MenuEtoile.Location.Y + 58)
    End Sub

    ''' <summary>
    ''' Uses the same diagonal split as Maximize_Btn to choose which pressed image to show for the
    ''' part under the mouse.
    ''' </summary>
    Private Sub MaximizeButton_MD(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MaximizeButton.MouseDown
        If e.Location.X > 7 + e.Location.Y Then
            If Controleur.Width = 0 And AxisServ.Status > 1 Then
                MaximizeButton.Image = My.Resources.maxl_push
            Else
                MaximizeButton.Image = My.Resources.max_alone_i
            End If
        ElseIf Controleur.Width = 0 Then
            MaximizeButton.Image = My.Resources.max_ctrl_i
        End If
    End Sub


    ''' <summary>
    ''' In the full-screen part, RealMaximize is only called when AxisServ.Status is above 1;
    ''' otherwise only the image changes.
    ''' </summary>
    Private Sub MaximizeButton_MU(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MaximizeButton.MouseUp
        If e.Location.X > 7 + e.Location.Y Then
            If Controleur.Width = 0 And AxisServ.Status > 1 Then
                MaximizeButton.Image = My.Resources.max_ctrl
            Else
                MaximizeButton.Image = My.Resources.max_alone
            End If
            If AxisServ.Status > 1 Then

                RealMaximize()
            End If

        Else
            ' MinimumSize is raised before the panel widens, so a form narrower than the new
            ' minimum is widened by the framework to fit the 249 px panel.
            If Controleur.Width = 0 Then
                MinimumSize = New Size(MinimumSize.Width + 249, MinimumSize.Height)
                Controleur.Width = 249
                meresize()
                MaximizeButton.Image = My.Resources.max_alone
            Else
                MaximizeButton.Image = My.Resources.max_alone
            End If


            Try

                ' The whip sound plays only when the stored SoundActivated setting, read with
                ' "True" as default, equals True; any failure to read or play is ignored.
                If LoadReg("SoundActivated", "True") = True Then
                    My.Computer.Audio.Play(My.Resources.whip, AudioPlayMode.Background)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub


    Private Sub OpenCloseController_Mousedown() Handles OpenCloseController.MouseDown
        OpenCloseController.Image = My.Resources.openclosectrl_
    End Sub

    ''' <summary>
    ''' Mirror of the show-controls branch in MaximizeButton_MU: MinimumSize is lowered first so the
    ''' form may shrink, then the panel width and, in Normal state only, the form width drop by 249.
    ''' A maximized form keeps its size, and meresize lays the content out again.
    ''' </summary>
    Private Sub OpenCloseController_Mouseup() Handles OpenCloseController.MouseUp
        OpenCloseController.Image = My.Resources.openclosectrl
        MinimumSize = New Size(MinimumSize.Width - 249, MinimumSize.Height)
        Controleur.Width = 0
        If Me.WindowState = FormWindowState.Normal Then
            Me.Width = Me.Width - 249
        End If
        meresize()
        MaximizeButton.Image = My.Resources.max_ctrl
        Try

            If LoadReg("SoundActivated", "True") = True Then
                My.Computer.Audio.Play(My.Resources.whip, AudioPlayMode.Background)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the pressed image of the current lock state; the state itself only changes on mouse
    ''' up.
    ''' </summary>
    Private Sub RatioLock_MD() Handles RatioLock_Btn.MouseDown
        If RatioLock = True Then
            RatioLock_Btn.Image = My.Resources.cad_closed_i
        Else
            RatioLock_Btn.Image = My.Resources.cad_open_i
        End If
    End Sub

    ''' <summary>
    ''' The image is set to the state after the toggle, then StateInverter flips RatioLock and
    ''' meresize applies it to the layout.
    ''' </summary>
    Private Sub RatioLock_MU() Handles RatioLock_Btn.MouseUp
        If RatioLock = True Then
            RatioLock_Btn.Image = My.Resources.cad_open
        Else
            RatioLock_Btn.Image = My.Resources.cad_closed
        End If
        RatioLock = StateInverter(RatioLock)
        meresize()

    End Sub


    ''' <summary>
    ''' Only the button image changes on press and release here.
    ''' </summary>
    Private Sub PlayVid_MD() Handles PlayVid.MouseDown
        PlayVid.Image = My.Resources.play_i
    End Sub
    Private Sub PlayVid_MU() Handles PlayVid.MouseUp
        PlayVid.Image = My.Resources.play
    End Sub
    Private Sub Photo_MD() Handles Photo.MouseDown
        Photo.Image = My.Resources.photo_i
    End Sub


End Class
