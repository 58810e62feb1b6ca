''' <summary>
''' The camera jobs, behind the licence: the test fills Form1's per-camera arrays
''' and adds the tiles as LoadConf's loop does, then raises the controls' events as a user's mouse and
''' keys do, against the camera stand-in (cameras 1 and 2 of the sample conf) and the player stand-in.
''' </summary>
Public Class CameraTests
    Implements IDisposable

    ''' <summary>
    ''' The running program's main form, reached through My.Forms once StartDalneza has run; every
    ''' test drives it, and Call_ invokes its non-public methods.
    ''' </summary>
    Private ReadOnly Main As Dalneza.Form1
    Private ReadOnly Before As New Dictionary(Of Integer, Integer)

    Public Sub New()
        ResetDalneza()
        ' 18081 and 18082 are camera 1's web and command ports, 18084 and 18085 camera 2's, as
        ' AddCamera derives them.
        For Each port As Integer In {18081, 18082, 18084, 18085}
            Before(port) = Lines(port).Length
        Next
        ' The camera dialogs find the loaded identifiant's file, whose name isn't its Nom.
        MakeIdentifiant("Alpha_Hall", "Alpha Hall")
        StartDalneza()
        Main = Dalneza.My.MyProject.Forms.Form1
        Main.Login = "user"
        Main.Pass = "pw"
        ' Camera 1's relay type is relais and camera 2's poussoir, which the relay tests rely on.
        AddCamera(1, "Hall", "lansato", 18081, "relais")
        AddCamera(2, "Quai", "visiona", 18084, "poussoir")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit makes a new instance for each test and disposes it afterwards, so this runs after
        ' every test.
        Main.ShouldClose = True
        ResetDalneza()
    End Sub

    Private Function Call_(ByVal name As String, ParamArray args As Object()) As Object
        ' GetMethod returns Nothing for a misspelled name, which then fails here with
        ' NullReferenceException; two overloads of one name fail with AmbiguousMatchException.
        Return GetType(Dalneza.Form1).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(Main, args)
    End Function

    ''' <summary>
    ''' Camera a as LoadConf reads it (web port, then command and video ports), found by the camera
    ''' watch at 127.0.0.1, with its tile.
    ''' </summary>
    Private Sub AddCamera(ByVal a As Integer, ByVal nom As String, ByVal type As String, ByVal webPort As Integer, ByVal relais As String)
        Main.Nom(a) = nom
        Main.Type(a) = type
        Main.Ip(a) = "127.0.0.1"
        Main.Dns(a) = "127.0.0.1"
        Main.MacAdress(a) = "001A2B3C4D5E"
        Main.WebPort(a) = webPort
        ' The command and video ports follow the web port: 18081 gives 18082 and 18083, 18084
        ' gives 18085 and 18086.
        Main.SerialPort(a) = webPort + 1
        Main.RtpPort(a) = webPort + 2
        Main.Vx(a) = a
        Main.Relais(a) = relais
        Main.SoundFromNr(a) = a
        Main.Endpoint(a) = "127.0.0.1"
        ' The tile's Name is the camera number, which Tile looks up; tiles sit 73 pixels apart,
        ' camera 1 at x 0, camera 3 at 146.
        Dim tile As New PictureBox With {.Name = a.ToString, .Size = New Size(73, 60), .Location = New Point(73 * a - 73, 0)}
        Main.CamContainer.Controls.Add(tile)
        ' CamMd and CamMu are not public, so each mouse event goes through Call_.
        AddHandler tile.MouseDown, Sub(s, e) Call_("CamMd", s, e)
        AddHandler tile.MouseUp, Sub(s, e) Call_("CamMu", s, e)
        AddHandler tile.MouseHover, AddressOf Main.CamMouseHover
        tile.BackgroundImage = Call_("BuildCamPic", type, nom, a.ToString, False, False, False)
    End Sub

    Private Function Tile(ByVal a As Integer) As PictureBox
        ' The string indexer finds the control by Name and gives Nothing when no tile has that
        ' number.
        Return Main.CamContainer.Controls(a.ToString)
    End Function

    Private Sub ClickOn(ByVal target As Control, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Raise(target, "OnMouseDown", Press(button))
        Raise(target, "OnMouseUp", Press(button))
    End Sub

    ''' <summary>
    ''' What the stand-in recorded on a port: frames as hex, or I/O requests.
    ''' </summary>
    Private Function Received(ByVal port As Integer) As String()
        Return Lines(port).Skip(Before(port)).Select(Function(l) l.Substring(13)).ToArray()
    End Function

    Private Function Lines(ByVal port As Integer) As String()
        Dim log As String = Path.Combine(StandInData(), "port-" & port & ".log")
        If Not File.Exists(log) Then Return New String() {}
        Using reader As New StreamReader(New FileStream(log, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return reader.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    Private Function ReceivedWithin(ByVal port As Integer, ByVal expected As String()) As String()
        ' Only the length of expected counts: it waits, through PumpUntil with 5, until that many
        ' new lines are logged, so {"", "", "", ""} means four; then it reads the log again
        ' whatever PumpUntil gave back.
        PumpUntil(Function() Received(port).Length >= expected.Length, 5)
        Return Received(port)
    End Function

    <Fact>
    Public Sub TheWatchFindsTheCamerasUpAndDown()
        ' Camera 3 gets ports 18097 to 18099, which the test expects the watch to find down,
        ' emptying its Endpoint and redrawing its tile.
        AddCamera(3, "Parking", "optima", 18097, "relais")
        Dim before As Image = Tile(3).BackgroundImage
        Main.CheckCams()
        PumpUntil(Function() Tile(3).BackgroundImage IsNot before)
        Assert.Equal("127.0.0.1", Main.Endpoint(1))
        Assert.False(Main.Lan(1))
        Assert.Equal("127.0.0.1", Main.Endpoint(2))
        Assert.Equal("", Main.Endpoint(3))
        Assert.NotSame(before, Tile(3).BackgroundImage)
    End Sub

    <Fact>
    Public Sub ATileClickConnectsAndASecondClickDisconnects()
        ' DebitUpload=100 in section [1] of the identifiant's conf is expected on the slider as
        ' 800, the value QualityCalc gives for 100.
        File.AppendAllText(Path.Combine(Confs, "Alpha_Hall.in5"), "[1]" & vbCrLf & "DebitUpload=100" & vbCrLf)
        ClickOn(Tile(1))
        Assert.Equal(1, Main.CamNr)
        Assert.Equal(800, Main.DebitVideoTrackBar.Value)
        Assert.Equal(1027, Main.AxisServ.Status)
        ' 18083 is camera 1's video port, web port plus two.
        Assert.StartsWith("axrtsp://127.0.0.1:18083/axis-media/media.amp?videocodec=h264&resolution=", Main.AxisServ.MediaURL)
        Assert.Contains("&videomaxbitrate=" & Main.DebitVideoTrackBar.Value & "&", Main.AxisServ.MediaURL)
        ' Each command has its own connection, so the stand-in may log them in another order.
        Assert.Equal({"0102F0010403", "0102F0FFFF0403", "0102FFFF410403", "0102FFFF4E0403"}, ReceivedWithin(18082, {"", "", "", ""}).OrderBy(Function(f) f))
        ClickOn(Tile(1))
        Assert.Equal(0, Main.CamNr)
        Assert.Equal(1, Main.AxisServ.Status)
        ' Seven lines in all: the four from connecting, skipped, then three from disconnecting.
        Assert.Equal({"0102F0430403", "0102F0430403", "0102FFFF430403"}, ReceivedWithin(18082, {"", "", "", "", "", "", ""}).Skip(4).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub WithoutEclairageAutoConnectingSendsNoLight()
        SetReg("EclairageAuto", "False")
        ClickOn(Tile(1))
        ' Leaves time for frames that would come late; ReceivedWithin then waits for three and
        ' returns whatever is logged.
        Threading.Thread.Sleep(300)
        Assert.DoesNotContain("0102FFFF4E0403", ReceivedWithin(18082, {"", "", ""}))
    End Sub

    <Fact>
    Public Sub AHeldButtonOrKeyRepeatsItsFrameUntilReleased()
        Main.CamNr = 1
        EltavikPtzrTo(1)
        Raise(Main.HautBtn, "OnMouseDown", Press())
        ' Held for 600 ms the button must give at least three copies of its frame, and once
        ' released the count must not grow in the next 400 ms.
        Threading.Thread.Sleep(600)
        Raise(Main.HautBtn, "OnMouseUp", Press())
        Threading.Thread.Sleep(400)
        Dim held As Integer = Received(18082).Length
        Assert.True(held >= 3, held & " frames")
        Assert.All(Received(18082), Sub(f) Assert.Equal("0102FFFF470403", f))
        Threading.Thread.Sleep(400)
        Assert.Equal(held, Received(18082).Length)
        ' NumPad3, pressed on the form itself, is expected to send the frames ending 49 and 4A.
        Raise(Main, "OnKeyDown", New KeyEventArgs(Keys.NumPad3))
        Threading.Thread.Sleep(400)
        Raise(Main, "OnKeyUp", New KeyEventArgs(Keys.NumPad3))
        Threading.Thread.Sleep(400)
        Assert.Contains("0102FFFF490403", Received(18082).Skip(held))
        Assert.Contains("0102FFFF4A0403", Received(18082).Skip(held))
    End Sub

    <Fact>
    Public Sub AMoveAgainstAServerOutOfReachEndsWithoutEndingTheProgram()
        Main.CamNr = 1
        ' A command port where nothing listens.
        Dalneza.EltavikPtzr.SetServ("127.0.0.1", 18098)
        Raise(Main.HautBtn, "OnMouseDown", Press())
        Threading.Thread.Sleep(300)
        Raise(Main.HautBtn, "OnMouseUp", Press())
        Threading.Thread.Sleep(300)
        ' Pointed back at camera 1, the next command must still arrive, and only it: the move sent
        ' to 18098 logged nothing on 18082.
        EltavikPtzrTo(1)
        ClickOn(Main.AutoBtn)
        Assert.Equal({"0102FFFF4D0403"}, ReceivedWithin(18082, {""}))
    End Sub

    Private Sub EltavikPtzrTo(ByVal a As Integer)
        Dalneza.EltavikPtzr.SetServ(Main.Endpoint(a), Main.SerialPort(a))
    End Sub

    <Fact>
    Public Sub RailAutoAndLightSendTheirSingleFrame()
        Main.CamNr = 1
        EltavikPtzrTo(1)
        For Each button As Control In {Main.RailGaucheBtn, Main.RailDroiteBtn, Main.RailStopBtn, Main.AutoBtn, Main.AmpouleBtn}
            ClickOn(button)
        Next
        Assert.Equal({"0102FFFF420403", "0102FFFF440403", "0102FFFF450403", "0102FFFF4D0403", "0102FFFF4E0403"}, ReceivedWithin(18082, {"", "", "", "", ""}).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub RelaisTogglesOutputOneAndGetportOneReadsItBack()
        Main.CamNr = 1
        ClickOn(Main.Relais1Btn)
        Assert.True(Main.PortOne)
        Main.PortOne = False
        Main.GetportOne()
        Assert.True(Main.PortOne)
        ClickOn(Main.Relais1Btn)
        Main.GetportOne()
        Assert.False(Main.PortOne)
        Assert.Equal({"?action=1:/", "?checkoutput=1", "?action=1:\", "?checkoutput=1"}, Received(18081))
    End Sub

    <Fact>
    Public Sub PoussoirPulsesAndVisionaLightGoesThroughPortOne()
        Main.CamNr = 2
        ClickOn(Main.Relais1Btn)
        ClickOn(Main.Relais2Btn)
        Assert.False(Main.PortOne)
        ' Camera 2's type is visiona, whose light goes through output 1, hence 1:/ and PortOne
        ' True.
        ClickOn(Main.AmpouleBtn)
        Assert.True(Main.PortOne)
        Assert.Equal({"?action=1:/500\", "?action=2:/500\", "?action=1:/"}, Received(18084))
    End Sub

    <Fact>
    Public Sub TileMenuDisconnectsWithoutCuttingAndShowsInPiP()
        ClickOn(Tile(1))
        ClickOn(Tile(2), MouseButtons.Right)
        Assert.Equal(2, Main.ContextMenuCamNr)
        Call_("ShowInPiP")
        Assert.Equal(2, Main.CamNrPiP)
        Assert.Equal(1027, Main.AxisServPip.Status)
        ' 18086 is camera 2's video port.
        Assert.StartsWith("axrtsp://127.0.0.1:18086/", Main.AxisServPip.MediaURL)
        ' The PiP camera's frames go to camera 2's command port 18085 and carry its number 02
        ' where camera 1's carry FFFF, as GetCamId gives.
        Assert.Equal({"010202410403", "0102F0020403", "0102F0020403"}, ReceivedWithin(18085, {"", "", ""}).OrderBy(Function(f) f))
        Dim sent As Integer = ReceivedWithin(18082, {"", "", "", ""}).Length
        ClickOn(Tile(1), MouseButtons.Right)
        Call_("DecoWithoutCut")
        Assert.Equal(0, Main.CamNr)
        Assert.Equal(1, Main.AxisServ.Status)
        Threading.Thread.Sleep(300)
        ' sent was read before the right click on tile 1; after DecoWithoutCut camera 1's command
        ' port must receive nothing more.
        Assert.Equal(sent, Received(18082).Length)
    End Sub

    <Fact>
    Public Sub CameraInfoShowsTheCameraAndWritesANewMacIntoTheConf()
        SetReg("SALogin", "sa")
        ClickOn(Tile(1), MouseButtons.Right)
        ' 32 bytes of 7 in Base64, a 44-character text unlike the MAC AddCamera set.
        Dim newMac As String = Convert.ToBase64String(Enumerable.Repeat(CByte(7), 32).ToArray())
        Dim shown As String = Nothing, buttonsFit As Boolean
        WithDialog(Sub() Call_("ShowCamInfo"),
                   Sub(f)
                       Dim info = CType(f, Dalneza.ShowCamInfo)
                       shown = info.TypeCam.Text & "|" & info.PortCommandes.Text
                       info.Mod_Btn.PerformClick()
                       ' Read after Mod_Btn has been clicked, so the button bounds are checked in
                       ' the dialog's edit state.
                       buttonsFit = info.ClientRectangle.Contains(info.OkBtn.Bounds) AndAlso info.ClientRectangle.Contains(info.AnnulerBtn.Bounds)
                       info.MacChange.Text = newMac
                       info.OkBtn.PerformClick()
                   End Sub)
        Assert.Equal("Type: lansato|Port Commandes: 18082", shown)
        Assert.True(buttonsFit)
        Assert.Equal(newMac, Main.MacAdress(1))
        ' ReadConf confirms the new MAC was written into section 1 of the identifiant's conf, not
        ' only into the array.
        Assert.Equal(newMac, Main.ReadConf("1", "Mac", Path.Combine(Confs, "Alpha_Hall.in5")))
    End Sub

    <Fact>
    Public Sub PerfQualAndTheSliderSetTheBandTheUrlAndRestartTheStream()
        ClickOn(Tile(1))
        ' With no DebitUpload in the conf the slider starts at 4096.
        Assert.Equal(4096, Main.DebitVideoTrackBar.Value)
        ClickOn(Main.Perf)
        Assert.Equal(3584, Main.DebitVideoTrackBar.Value)
        Assert.Equal("LOCAL HD", Main.QualInfo.Text)
        ' The chosen value is stored under the identifiant's file name followed by the camera
        ' number.
        Assert.Equal("3584", GetReg("Alpha_Hall1"))
        ' Status 1 right after the click and 1027 soon after: the stream is stopped and started
        ' again.
        Assert.Equal(1, Main.AxisServ.Status)
        Assert.True(PumpUntil(Function() Main.AxisServ.Status = 1027, 2))
        ClickOn(Main.Qual)
        ClickOn(Main.Qual)
        Assert.Equal(4096, Main.DebitVideoTrackBar.Value)
        Assert.Equal("MAX", Main.QualInfo.Text)
        Main.DebitVideoTrackBar.Value = 700
        Assert.Equal("ADSL", Main.QualInfo.Text)
        ' 700, like 512 in the theory below, gets 2CIF, 12 fps and compression 10.
        Assert.Contains("resolution=2CIF&videomaxbitrate=700&fps=12&compression=10&priority=quality", Main.AxisServ.MediaURL)
        Assert.Equal("Resolution: 2CIF / Debit Video: 700 kbs / Compression:10 / Ips: 12", Main.CommandeTip.GetToolTip(Main.DebitVideoTrackBar))
    End Sub

    <Fact>
    Public Sub APhotoIsSavedUnderADatedNumberedName()
        ClickOn(Tile(1))
        Raise(Main.Photo, "OnClick", EventArgs.Empty)
        Raise(Main.Photo, "OnClick", EventArgs.Empty)
        Dim photos = Directory.GetFiles(Path.Combine(Application.StartupPath, "Photos"), "Alpha_Hall_" & Date.Now.ToString("yyyy_MM_dd") & "-*.jpg").Select(Function(p) Path.GetFileName(p)).ToList()
        Try
            Assert.Contains(photos, Function(p) p.EndsWith("_1.jpg"))
            ' Accepts _1 and _2, or two files both ending _1 when the parts matched by * differ.
            Assert.Contains(photos, Function(p) p.EndsWith("_2.jpg") OrElse p.EndsWith("_1.jpg") AndAlso photos.Count = 2)
        Finally
            ' Photos are removed even when an assertion fails, so later runs see only their own.
            photos.ForEach(Sub(p) File.Delete(Path.Combine(Application.StartupPath, "Photos", p)))
        End Try
    End Sub

    <Fact>
    Public Sub RecordStartsABlinkingRecordingAndStopsIt()
        ' Old Alpha_Hall recordings are removed first so Assert.Single counts only this click's
        ' file.
        Array.ForEach(Directory.GetFiles(Path.Combine(Application.StartupPath, "Enregistrements"), "Alpha_Hall_*.asf"), Sub(r) File.Delete(r))
        ClickOn(Tile(1))
        Raise(Main.RecVid, "OnClick", EventArgs.Empty)
        Assert.True(Main.RecBlink.Enabled)
        Dim recordings = Directory.GetFiles(Path.Combine(Application.StartupPath, "Enregistrements"), "Alpha_Hall_" & Date.Now.ToString("yyyy_MM_dd") & "-*.asf")
        Try
            Assert.Single(recordings)
            Assert.True(PumpUntil(Function() Main.RecBlink.Interval = 1001, 2))
            Raise(Main.RecVid, "OnClick", EventArgs.Empty)
            Assert.False(Main.RecBlink.Enabled)
        Finally
            Array.ForEach(recordings, Sub(r) File.Delete(r))
        End Try
    End Sub

    <Fact>
    Public Sub PlaybackMenuOpensTheRecordingsFolder()
        Dim recording As String = Path.Combine(Application.StartupPath, "Enregistrements", "d16-recording.asf")
        File.WriteAllText(recording, "")
        Dim listed As New List(Of String)
        Try
            WithDialog(Sub() Main.LireUnEnregistrementToolStripMenuItem.PerformClick(),
                       Sub(f)
                           For Each view As ListView In AllControls(f).OfType(Of ListView)()
                               listed.AddRange(view.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                           Next
                           f.Close()
                       End Sub)
        Finally
            File.Delete(recording)
        End Try
        Assert.Contains("d16-recording.asf", listed)
    End Sub

    <Fact>
    Public Sub SoundMuteVolumesAndPushToTalkUseTheSoundCamera()
        ' Sound for camera 1 comes from camera 2, so the audio URLs use camera 2's web port 18084.
        Main.SoundFromNr(1) = 2
        ClickOn(Tile(1))
        Assert.Equal("http://127.0.0.1:18084/axis-cgi/audio/receive.cgi", Main.SoundObject.AudioReceiveURL)
        Assert.True(Main.SoundObject.AudioReceiving)
        Dim muted As Boolean = Main.SoundObject.Mute
        ClickOn(Main.Sound)
        Assert.Equal(Not muted, Main.SoundObject.Mute)
        Main.VolumeTrackBar.Value = 55
        Assert.Equal(55, Main.SoundObject.Volume)
        Main.VolumeMicTrackBar.Value = 35
        Raise(Main.ParlerBtn, "OnMouseDown", Press())
        Assert.True(Main.SoundObject.AudioTransmitting)
        Assert.Equal(35, Main.SoundObject.AudioTransmitVolume)
        Assert.Equal("http://127.0.0.1:18084/axis-cgi/audio/transmit.cgi", Main.SoundObject.AudioTransmitURL)
        Raise(Main.ParlerBtn, "OnMouseUp", Press())
        Assert.False(Main.SoundObject.AudioTransmitting)
        ' Releasing the talk button stops transmitting and also mutes transmission.
        Assert.True(Main.SoundObject.AudioTransmitMute)
    End Sub

    <Fact>
    Public Sub FlipFullScreenControlsRatioAndStrip()
        ClickOn(Tile(1))
        ClickOn(Tile(2), MouseButtons.Right)
        Call_("ShowInPiP")
        ClickOn(Main.Flip_Btn)
        Assert.True(Main.Flipped)
        Dim layers = Main.AxisContainer.Parent.Controls
        ' A lower child index is further forward in the z-order, so once flipped the main player's
        ' container sits in front of the PiP's.
        Assert.True(layers.GetChildIndex(Main.AxisContainer) < layers.GetChildIndex(Main.AxisServPipContainer))
        Raise(Main, "OnKeyUp", New KeyEventArgs(Keys.Space))
        Assert.True(Main.AxisServ.FullScreen)
        Raise(Main, "OnKeyUp", New KeyEventArgs(Keys.Escape))
        Assert.False(Main.AxisServ.FullScreen)
        ClickOn(Main.OpenCloseController)
        Assert.Equal(0, Main.Controleur.Width)
        ' A left-button release at (2, 20) on MaximizeButton is expected to give the controller
        ' back its 249 width.
        Raise(Main.MaximizeButton, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 2, 20, 0))
        Assert.Equal(249, Main.Controleur.Width)
        ClickOn(Main.RatioLock_Btn)
        Assert.False(Main.RatioLock)
        For a As Integer = 3 To 5
            ' Cameras 3 to 5 get web ports 18099, 18102 and 18105, giving the strip more tiles to
            ' slide over.
            AddCamera(a, "Cam" & a, "view", 18090 + a * 3, "relais")
        Next
        Dim x As Integer = Main.CamContainer.Location.X
        Raise(Main.SlideRight, "OnClick", EventArgs.Empty)
        Assert.Equal(x - 72, Main.CamContainer.Location.X)
        Raise(Main.SlideLeft, "OnClick", EventArgs.Empty)
        Assert.Equal(x, Main.CamContainer.Location.X)
    End Sub

    <Fact>
    Public Sub FlippedTheMainCameraIsStartedAndStoppedThroughItsOwnServer()
        ClickOn(Tile(1))
        ClickOn(Tile(2), MouseButtons.Right)
        Call_("ShowInPiP")
        ClickOn(Main.Flip_Btn)
        Dim toMain As Integer = ReceivedWithin(18082, {"", "", "", ""}).Length
        Dim toPip As Integer = ReceivedWithin(18085, {"", "", ""}).Length
        ClickOn(Tile(1))
        ClickOn(Tile(1))
        ' Steering stays with the PiP camera.
        ClickOn(Main.AutoBtn)
        Assert.Equal({"0102F0010403", "0102F0430403", "0102F0430403", "0102F0FFFF0403", "0102FFFF410403", "0102FFFF430403", "0102FFFF4E0403"},
                     ReceivedWithin(18082, New String(toMain + 6) {}).Skip(toMain).OrderBy(Function(f) f))
        ' New String(toPip) {} waits for one line past toPip: the AutoBtn frame, with camera 2's
        ' number 02.
        Assert.Equal({"0102024D0403"}, ReceivedWithin(18085, New String(toPip) {}).Skip(toPip))
    End Sub

    <Fact>
    Public Sub HoverShowsEachControlsTooltip()
        For Each pair In {Tuple.Create(Of Control, String)(Main.HautBtn, "Tourelle Haut"), Tuple.Create(Of Control, String)(Main.Perf, "Fluidité"),
                          Tuple.Create(Of Control, String)(Main.SlideRight, "Caméras suivantes"), Tuple.Create(Of Control, String)(Tile(1), "Cliquez pour vous connecter")}
            Raise(pair.Item1, "OnMouseHover", EventArgs.Empty)
            Assert.Equal(pair.Item2, Main.CommandeTip.GetToolTip(pair.Item1))
        Next
    End Sub

    <Fact>
    Public Sub AfterASliderFocusGoesBackToTheSteering()
        Raise(Main.DebitVideoTrackBar, "OnEnter", EventArgs.Empty)
        Assert.True(Main.ReGetFocusTimer.Enabled)
        Assert.True(PumpUntil(Function() Not Main.ReGetFocusTimer.Enabled, 2))
    End Sub

    <Theory>
    <InlineData(32, "resolution=CIF&videomaxbitrate=32&fps=5&compression=80&priority=framerate")>
    <InlineData(511, "resolution=CIF&videomaxbitrate=511&fps=5&compression=20&priority=framerate")>
    <InlineData(512, "resolution=2CIF&videomaxbitrate=512&fps=12&compression=10&priority=quality")>
    <InlineData(3071, "resolution=2CIF&videomaxbitrate=3071&fps=25&compression=0&priority=quality")>
    <InlineData(4096, "resolution=4CIF&videomaxbitrate=4096&fps=25&compression=0&priority=quality")>
    Public Sub SynthMediaURlFollowsTheBitrateBands(ByVal bitrate As Integer, ByVal settings As String)
        Main.DebitVideoTrackBar.Value = bitrate
        ' Index 2 is camera 2, whose video port is 18086. Bitrates below 512 get CIF and framerate
        ' priority, 512 and up 2CIF and quality, and 4096 gets 4CIF.
        Assert.Equal("axrtsp://127.0.0.1:18086/axis-media/media.amp?videocodec=h264&" & settings & "&videokeyframeinterval=30", Main.SynthMediaURl(2))
    End Sub

    <Fact>
    Public Sub QualityCalcTurnsBytesIntoBitsWithinItsBounds()
        ' Bytes to bits is times 8: 100 gives 800; 500 would give 4000 and is held at 3072; 3
        ' would give 24 and is raised to 32.
        Assert.Equal(800, Call_("QualityCalc", 100))
        Assert.Equal(3072, Call_("QualityCalc", 500))
        Assert.Equal(32, Call_("QualityCalc", 3))
    End Sub

    <Fact>
    Public Sub GetTrameAndGetCamIdBuildTheFrames()
        ' GetTrame turns each pair of hex digits into one byte, 4C into 76; an empty text gives no
        ' bytes and a non-hex pair such as ZZ throws FormatException.
        Assert.Equal(New Byte() {1, 2, 2, &H4C, 4, 3}, Dalneza.EltavikPtzr.GetTrame("0102024C0403"))
        Assert.Empty(Dalneza.EltavikPtzr.GetTrame(""))
        Assert.Throws(Of FormatException)(Function() Dalneza.EltavikPtzr.GetTrame("01ZZ"))
        ' Camera 1's id is FFFF, the one in every camera 1 frame above; 4 gives 04.
        Assert.Equal("FFFF", Dalneza.EltavikPtzr.GetCamId(1))
        Assert.Equal("04", Dalneza.EltavikPtzr.GetCamId(4))
    End Sub

End Class
