' Builds the camera-selection tiles, reacts to status changes from the main player, the
' picture-in-picture player and the sound player, and lays out the window. The form's Load
' handlers prepare folders, renderer and glass settings, and choose a configuration to select.
' Status handlers track load progress in Percent and PiPPercent and report it through
' UpdateIdentifiantProgress. They also show or hide the players, the crosshair markers and the
' flip button. meresize and LocateFullAndPip recompute every position from the form size, with the
' Flipped flag choosing which player fills the area and which is the inset.
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a 73x60 tile for one camera. The caller owns the bitmap; only the Graphics object is
    ''' disposed here. An unrecognised Type draws no background or number, but the badge, cross and
    ''' label are still drawn.
    ''' </summary>
    Private Function BuildCamPic(ByVal Type As String, ByVal text As String, ByVal Number As String, ByVal Dispo As Boolean, ByVal Connected As Boolean, ByVal lan As Boolean) As Image
        ' Labels longer than 10 characters are cut to their first 10, so "ENTRANCEHALL2" becomes
        ' "ENTRANCEHA" and fits the bottom strip.
        Dim NameShortener As Boolean = text.Length > 10
        If NameShortener Then
            text = text.Substring(0, 10)
        End If
        Dim MyBitmap As New Bitmap(73, 60)
        Dim g As Graphics = Graphics.FromImage(MyBitmap)
        g.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        ' Dispo picks the green artwork, otherwise the red. The number's position differs by
        ' model: x=30 for most, x=39 for "view", and y=18 for "visiona".
        If Dispo Then
            Select Case Type.ToLower
                Case "lansato"
                    g.DrawImage(My.Resources.LansatoGreen, 0, 0, 73, 60)
                    g.DrawString(Number, New Font("Courier New", 8.75, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black, New Rectangle(30, 22, 73, 15))
                Case "optima"
                    g.DrawImage(My.Resources.OptimaGreen, 0, 0, 73, 60)
                    g.DrawString(Number, New Font("Courier New", 8.75, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black, New Rectangle(30, 22, 73, 15))
                Case "visiona"
                    g.DrawImage(My.Resources.visionnagreen, 0, 0, 73, 60)
                    g.DrawString(Number, New Font("Courier New", 8.75, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black, New Rectangle(30, 18, 73, 15))
                Case "view"
                    g.DrawImage(My.Resources.ViewGreen, 0, 0, 73, 60)
                    g.DrawString(Number, New Font("Courier New", 8.75, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black, New Rectangle(39, 20, 73, 15))
                Case "adaptation"
                    g.DrawImage(My.Resources.AdaptationGreen, 0, 0, 73, 60)
                    g.DrawString(Number, New Font("Courier New", 8.75, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black, New Rectangle(30, 22, 73, 15))
            End Select
            ' The lan or wan badge is drawn only on green tiles, in the top-right 30x29 area
            ' starting at x=41.
            If lan Then
                g.DrawImage(My.Resources.lan, 41, 0, 30, 29)
            Else
                g.DrawImage(My.Resources.wan, 41, 0, 30, 29)
            End If
        Else
            Select Case Type.ToLower
                Case "lansato"
                    g.DrawImage(My.Resources.innovared, 0, 0, 73, 60)
                    g.DrawString(Number, New Font("Courier New", 8.75, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black, New Rectangle(30, 22, 73, 15))
                Case "optima"
                    g.DrawImage(My.Resources.OptimaRed, 0, 0, 73, 60)
                    g.DrawString(Number, New Font("Courier New", 8.75, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black, New Rectangle(30, 22, 73, 15))
                Case "visiona"
                    g.DrawImage(My.Resources.visionnared, 0, 0, 73, 60)
                    g.DrawString(Number, New Font("Courier New", 8.75, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black, New Rectangle(30, 18, 73, 15))
                Case "view"
                    g.DrawImage(My.Resources.ViewRed, 0, 0, 73, 60)
                    g.DrawString(Number, New Font("Courier New", 8.75, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black, New Rectangle(39, 20, 73, 15))
                Case "adaptation"
                    g.DrawImage(My.Resources.AdaptationRed, 0, 0, 73, 60)
                    g.DrawString(Number, New Font("Courier New", 8.75, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black, New Rectangle(30, 22, 73, 15))
            End Select
        End If
        ' The red cross is drawn last over the whole tile, so it covers the model art, number and
        ' badge.
        If Connected Then
            g.DrawImage(My.Resources.redcross, 0, 0, 73, 60)
        End If
        ' When XP is set by the Load handler, labels are drawn in white instead of black.
        Dim maFont As Brush = Brushes.Black
        If XP Then
            maFont = Brushes.White 'XP ICI
        End If
        ' The negative width with an x of 73 draws the image mirrored horizontally across the full
        ' tile.
        If Not XP Then g.DrawImage(My.Resources.camdegradee, 73, 0, -73, 60)
        ' The right-to-left flag pushes the label against the right edge of the 10-pixel strip at
        ' the bottom of the tile.
        g.DrawString(text.ToUpper, New Font("Courier New", 6.75, FontStyle.Bold, GraphicsUnit.Point), maFont, New Rectangle(0, 50, 69, 10), New StringFormat(StringFormatFlags.DirectionRightToLeft))
        If Not XP Then g.DrawString(text.ToUpper, New Font("Courier New", 6.75, FontStyle.Bold, GraphicsUnit.Point), maFont, New Rectangle(0, 50, 69, 10), New StringFormat(StringFormatFlags.DirectionRightToLeft))
        g.Dispose()
        Return MyBitmap
    End Function
    ''' <summary>
    ''' Multiplies the upload figure by 8 and clamps it to 32..3072. For example, 100 gives 800, 500
    ''' gives 4000 and is capped to 3072, and 3 gives 24 and is raised to 32. Very large inputs
    ''' overflow the Integer multiplication and throw before the clamp.
    ''' </summary>
    Private Function QualityCalc(ByVal DebitUpload As Integer) As Integer
        Dim bps As Integer = DebitUpload * 8
        If bps > 3072 Then
            Return 3072
        ElseIf bps < 32 Then
            Return 32
        Else
            Return bps
        End If
    End Function


    ''' <summary>
    ''' Only the status with the existing comment is handled. It puts the talk button back to its
    ''' idle image; every other status is ignored.
    ''' </summary>
    Public Sub soundobjectStatus(ByVal sender As Object, ByVal e As AxAXISMEDIACONTROLLib._IAxisMediaControlEvents_OnStatusChangeEvent) Handles SoundObject.OnStatusChange
        Select Case e.theNewStatus
            Case 524289 'receivingstopped
                ParlerBtn.Image = My.Resources.parler_
        End Select
    End Sub
    ''' <summary>
    ''' Each stage of the main stream sets Percent to a fixed step (20, 33, 66, 90, 100, or 0 on
    ''' reset) and reports it for the current identifiant. Percent is kept separately from
    ''' PiPPercent.
    ''' </summary>
    Public Sub AxisServStatus(ByVal sender As Object, ByVal e As AxAXISMEDIACONTROLLib._IAxisMediaControlEvents_OnStatusChangeEvent) Handles AxisServ.OnStatusChange
        Select Case e.theNewStatus
            Case 19, 1025 'Streamstopped,activexstopped
                Percent = 20
                UpdateIdentifiantProgress(CurrentIdentifiant, False)
            Case 65555 ': Streamresumed = 65555
                Percent = 33
                UpdateIdentifiantProgress(CurrentIdentifiant, False)
            Case 66579 ': calculateingcontentdone = 66579
                Percent = 66
                UpdateIdentifiantProgress(CurrentIdentifiant, False)
            Case 263187, 1043 ': Readyforstreaming
                Percent = 90
                UpdateIdentifiantProgress(CurrentIdentifiant, False)
            ' Playing shows the player, the crosshair markers and the recording and photo buttons.
            ' The flip button appears only if the inset player is also visible, so it shows once
            ' both streams play. GetportOne and Alternativesound run after the progress reaches
            ' 100.
            Case 263171, 1027  'Streamplaying
                AxisContainer.Visible = True
                AxisServ.Visible = True
                RecVid.Enabled = True
                Photo.Enabled = True
                CrossA.Visible = True
                CrossB.Visible = True
                CrossC.Visible = True
                CrossD.Visible = True
                Flip_Btn.Visible = AxisServPip.Visible
                CamStatus.RaiseEvents()

                Percent = 100
                UpdateIdentifiantProgress(CurrentIdentifiant, False)
                GetportOne()
                Alternativesound()
            ' Resets everything the playing state turned on. It also stops audio on SoundObject,
            ' then drops the progress back to 0.
            Case 1
                SoundObject.AudioReceiveStop()
                CrossA.Visible = False
                CrossB.Visible = False
                CrossC.Visible = False
                CrossD.Visible = False
                Flip_Btn.Visible = False

                AxisContainer.Visible = False
                AxisServ.Visible = False
                RecVid.Enabled = False
                Photo.Enabled = False
                CamStatus.RaiseEvents()
                Percent = 0
                UpdateIdentifiantProgress(CurrentIdentifiant, False)
        End Select
    End Sub
    ''' <summary>
    ''' Same progress scheme for the inset player in PiPPercent, except that a stopped stream counts
    ''' as 66 rather than 20.
    ''' </summary>
    Public Sub AxisServPipStatus(ByVal sender As Object, ByVal e As AxAXISMEDIACONTROLLib._IAxisMediaControlEvents_OnStatusChangeEvent) Handles AxisServPip.OnStatusChange
        Select Case e.theNewStatus
            Case 19, 1025 'Streamstopped,activexstopped
                PiPPercent = 66
                UpdateIdentifiantProgress(CurrentIdentifiant, False)
            Case 1043 ': Readyforstreaming
                PiPPercent = 90
                UpdateIdentifiantProgress(CurrentIdentifiant, False)
            ' The flip button mirrors the rule in AxisServStatus: it becomes visible only when the
            ' main player is already visible.
            Case 1027  'Streamplaying
                Flip_Btn.Visible = AxisServ.Visible
                AxisServPip.Visible = True
                AxisServPipContainer.Visible = True
                CamStatus.RaiseEvents()
                PiPPercent = 100
                UpdateIdentifiantProgress(CurrentIdentifiant, False)
            Case 1
                Flip_Btn.Visible = False
                AxisServPip.Visible = False
                AxisServPipContainer.Visible = False
                CamStatus.RaiseEvents()
                PiPPercent = 0
                UpdateIdentifiantProgress(CurrentIdentifiant, False)
        End Select
    End Sub
    ''' <summary>
    ''' CanSound is cleared before anything else, so later playing events do not restart audio until
    ''' something sets it again. Main-player audio is stopped and SoundObject takes over. It reads
    ''' from the camera that SoundFromNr(CamNr) names, using that camera's Endpoint and WebPort and
    ''' the stored Login and Pass.
    ''' </summary>
    Public Sub Alternativesound()
        If CanSound Then
            CanSound = False
            AxisServ.AudioReceiveStop()
            SoundObject.MediaUsername = Login
            SoundObject.MediaPassword = Pass
            SoundObject.AudioConfigURL = "http://" + Endpoint(SoundFromNr(CamNr)) + ":" + WebPort(SoundFromNr(CamNr)) + "/axis-cgi/view/param.cgi?action=list&group=Audio,AudioSource.A0&camera=1"
            SoundObject.AudioReceiveURL = "http://" + Endpoint(SoundFromNr(CamNr)) + ":" + WebPort(SoundFromNr(CamNr)) + "/axis-cgi/audio/receive.cgi"
            SoundObject.AudioReceiveStart()
        End If
    End Sub

    Private Sub Demarrage() Handles Me.Load
        VersionLabel.Text = "v" & My.Application.Info.Version.ToString & " "
        BackCamChecker.WorkerSupportsCancellation = True
        ' The three working folders are created under the startup folder before anything lists or
        ' writes to them.
        If Not System.IO.Directory.Exists(Application.StartupPath & "\Enregistrements") Then IO.Directory.CreateDirectory(Application.StartupPath & "\Enregistrements")
        If Not System.IO.Directory.Exists(Application.StartupPath & "\Photos") Then IO.Directory.CreateDirectory(Application.StartupPath & "\Photos")
        If Not System.IO.Directory.Exists(Application.StartupPath & "\Confs") Then IO.Directory.CreateDirectory(Application.StartupPath & "\Confs")
        ' The watcher hands its path to the system as it is, so it is built with the system's separator.
        FileSystemWatch.Path = IO.Path.Combine(Application.StartupPath, "Confs")
        ' The popup lists the Confs folder as soon as it shows, so it is shown once the folder exists.
        findconf.Visible = False
        findconf.Show()

        ' Both players get the same renderer value. The stored flag "DirectXNeuf" switches it from
        ' 0 to 4096.
        Dim iPipeForce As Integer = 0
        If LoadReg("DirectXNeuf", "True") Then
            iPipeForce = 4096
        End If

        AxisServ.H264VideoRenderer = iPipeForce
        AxisServPip.H264VideoRenderer = iPipeForce

        ConfEditVisible()

        ' Glass is used only on Windows 6 or later, with the "FenetreTrsp" setting on and
        ' composition running. Margins of twice the form width on every side extend the frame over
        ' the whole client area. Otherwise XP is set, which later makes tile labels white.
        If Environment.OSVersion.Version.Major >= 6 And LoadReg("FenetreTrsp", "True") And CheckAeroRunning() Then
            Dim mrg As New DWM_Code.Margins(Me.Size.Width * 2, Me.Size.Width * 2, Me.Size.Width * 2, Me.Size.Width * 2)
            DWM_Code.DwmExtendFrameIntoClientArea(Me.Handle, mrg)
        Else
            XP = True
            VersionLabel.ForeColor = Color.White
        End If
        ' Runs after XP is decided so the first layout uses the final window mode.
        meresize()


        AutoconnectToolStripMenuItem.Checked = LoadReg("AutoConnectActif", "False")
        findconf.PopulateIdentifiant()
        ' With auto-connect on, the saved "AutoConnectIdentifiant" is selected; otherwise
        ' "LastIdentifiant" is selected. In both cases the stored name must have a matching .in5
        ' file in Confs, otherwise the first entry is used.
        If findconf.IdentifiantList.Items.Count > 0 Then
            If AutoconnectToolStripMenuItem.Checked Then
                If LoadReg("AutoConnectIdentifiant", "") <> "" And IO.File.Exists(Application.StartupPath & "\Confs\" & LoadReg("AutoConnectIdentifiant", "XHSHDFHE") & ".in5") Then
                    findconf.IdentifiantList.SelectedItem = LoadReg("AutoConnectIdentifiant", "")
                ElseIf findconf.IdentifiantList.Items.Count > 0 Then
                    findconf.IdentifiantList.SelectedIndex = 0
                End If
            Else
                If LoadReg("LastIdentifiant", "") <> "" And IO.File.Exists(Application.StartupPath & "\Confs\" & LoadReg("LastIdentifiant", "XHSHDFHE") & ".in5") Then
                    findconf.IdentifiantList.SelectedItem = LoadReg("LastIdentifiant", "")
                ElseIf findconf.IdentifiantList.Items.Count > 0 Then
                    findconf.IdentifiantList.SelectedIndex = 0
                End If
            End If
        Else
            ' With no configurations, the downloader is shown modally. The first entry is selected
            ' only if the list has filled meanwhile.
            ConfDownloader.ShowDialog()
            If findconf.IdentifiantList.Items.Count > 0 Then findconf.IdentifiantList.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Volumes come from stored values, with 30 as the default. A stored value that is not numeric
    ''' makes CInt throw, and one outside the slider's range makes the TrackBar throw.
    ''' </summary>
    Private Sub RestoreSound() Handles Me.Load
        VolumeTrackBar.Value = CInt(LoadReg("Volume", "30"))
        SoundObject.AudioTransmitVolume = 0
        VolumeMicTrackBar.Value = CInt(LoadReg("VolumeMic", "30"))
        SetMute(CBool(LoadReg("Mute", "False")))
    End Sub
    ''' <summary>
    ''' The inset player never transmits audio.
    ''' </summary>
    Private Sub MutePiPTransmit() Handles Me.Load
        AxisServPip.AudioTransmitMute = True
    End Sub


    ''' <summary>
    ''' Recomputes the layout from the form size. The control panel is pinned to the right edge, and
    ''' the video area is the form height minus 66.
    ''' </summary>
    Private Sub meresize()

        Controleur.Location = New Point(Me.ClientSize.Width - 249, 0)
        VideoPanel.Height = Me.Height - 66
        ' The ratio lock keeps the video 4:3 in a normal window. For example, a form height of 546
        ' gives a video height of 480 and a form width of 640 plus Controleur.Width.
        If RatioLock And Me.WindowState = FormWindowState.Normal Then
            Me.Width = Math.Round(VideoPanel.Height * 1.3333) + Controleur.Width
        End If
        RatioLock_Btn.Visible = Me.WindowState = FormWindowState.Normal
        ' Computed after the possible width change, so the video area follows the ratio-locked
        ' width.
        VideoPanel.Width = Me.Width - Controleur.Width - 21
        PlayerPanel.Location = New Point(0, VideoPanel.Height)
        PlayerPanel.Width = VideoPanel.Width - 45
        BtnPanel.Location = New Point(PlayerPanel.Width - BtnPanel.Width, 0)
        MaximizeButton.Location = New Point(VideoPanel.Width - 43, 0)
        LocateFullAndPip()

        ' The sliders sit in the 45-pixel strip the players leave free on the right. The speaker
        ' slider is 195 pixels below the microphone slider, and each icon sits just under its
        ' slider.
        VolumeMicTrackBar.Location = New Point(VideoPanel.Width - 34, 40)
        VolumeTrackBar.Location = New Point(VolumeMicTrackBar.Location.X, VolumeMicTrackBar.Location.Y + 195)
        Mic.Location = New Point(VolumeMicTrackBar.Location.X - 1, VolumeMicTrackBar.Location.Y + VolumeMicTrackBar.Height)
        Sound.Location = New Point(VolumeTrackBar.Location.X - 1, VolumeTrackBar.Location.Y + VolumeTrackBar.Height)
        RatioLock_Btn.Location = New Point(VideoPanel.Width - 43, VideoPanel.Height - 2)
        videopanel_paint()
    End Sub

    ''' <summary>
    ''' Flipped chooses which player fills the area. The other becomes an inset at about 1/2.2 of
    ''' the size, placed at 1/1.9 of the full container, which keeps it inside the lower-right
    ''' quarter. The full-size player has the 3D border removed and the inset gets it.
    ''' </summary>
    Private Sub LocateFullAndPip()
        If Flipped Then
            AxisContainer.BorderStyle = BorderStyle.Fixed3D
            AxisServPipContainer.BorderStyle = BorderStyle.None

            ' Each player is 2 pixels wider and 6 taller than its container and offset by (-1,-4).
            ' The container therefore clips 1 pixel from each side, 4 from the top and 2 from the
            ' bottom.
            AxisServPipContainer.Size = New Size(VideoPanel.Width - 45, VideoPanel.Height - 4)
            AxisServPipContainer.Location = New Point(2, 2)
            AxisServPip.Size = New Size(AxisServPipContainer.Width + 2, AxisServPipContainer.Height + 6)
            AxisServPip.Location = New Point(-1, -4)

            ' Here the inset is derived from the player size, not the container. For a 600x400
            ' container the player is 602x406, so the inset is 274x185 at (316,211), ending at
            ' 590x396.
            AxisContainer.Size = New Size((AxisServPip.Width / 2.2), AxisServPip.Height / 2.2)
            AxisContainer.Location = New Point(AxisServPipContainer.Width / 1.9, AxisServPipContainer.Height / 1.9)

            AxisServ.Size() = New Size(AxisContainer.Width + 2, AxisContainer.Height + 6)
            AxisServ.Location = New Point(-1, -4)

            ' The four markers surround the centre of the full-size container. CrossA is 27 pixels
            ' above, CrossB 7 pixels below, CrossD 27 pixels left and CrossC 7 pixels right.
            CrossA.Location = New Point(AxisServPipContainer.Width / 2 - 1, AxisServPipContainer.Height / 2 - 27)
            CrossB.Location = New Point(AxisServPipContainer.Width / 2 - 1, AxisServPipContainer.Height / 2 + 7)
            CrossD.Location = New Point(AxisServPipContainer.Width / 2 - 27, AxisServPipContainer.Height / 2 - 1)
            CrossC.Location = New Point(AxisServPipContainer.Width / 2 + 7, AxisServPipContainer.Height / 2 - 1)
        Else
            AxisContainer.BorderStyle = BorderStyle.None
            AxisServPipContainer.BorderStyle = BorderStyle.Fixed3D

            AxisContainer.Size = New Size(VideoPanel.Width - 45, VideoPanel.Height - 4)
            AxisContainer.Location = New Point(2, 2)
            AxisServ.Size() = New Size(AxisContainer.Width + 2, AxisContainer.Height + 6)
            AxisServ.Location = New Point(-1, -4)

            ' The unflipped inset divides the container size instead. A 600x400 container gives
            ' 273x182 at (316,211).
            AxisServPipContainer.Location = New Point(AxisContainer.Width / 1.9, AxisContainer.Height / 1.9)
            AxisServPipContainer.Size = New Size(AxisContainer.Width / 2.2, AxisContainer.Height / 2.2)
            AxisServPip.Location = New Point(-1, -4)
            AxisServPip.Size = New Size(AxisServPipContainer.Width + 2, AxisServPipContainer.Height + 6)

            CrossA.Location = New Point(AxisContainer.Width / 2 - 1, AxisContainer.Height / 2 - 27)
            CrossB.Location = New Point(AxisContainer.Width / 2 - 1, AxisContainer.Height / 2 + 7)
            CrossD.Location = New Point(AxisContainer.Width / 2 - 27, AxisContainer.Height / 2 - 1)
            CrossC.Location = New Point(AxisContainer.Width / 2 + 7, AxisContainer.Height / 2 - 1)
        End If
        ' Raised last so the markers stay above both players after resizing.
        CrossA.BringToFront()
        CrossB.BringToFront()
        CrossC.BringToFront()
        CrossD.BringToFront()
    End Sub
End Class
