''' <summary>
''' The camera jobs (D8-D18, D21-D23), behind the licence: the test fills Form1's per-camera arrays
''' and adds the tiles as LoadConf's loop does, then raises the controls' events as a user's mouse and
''' keys do, against the camera stand-in (cameras 1 and 2 of the sample conf) and the player stand-in.
''' </summary>
Public Class CameraTests
    Implements IDisposable

    Private ReadOnly Main As Dalneza.Form1

    Public Sub New()
        ResetDalneza()
        For Each log As String In Directory.GetFiles(StandInData(), "port-*.log")
            File.Delete(log)
        Next
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        Main = Dalneza.My.MyProject.Forms.Form1
        Main.Login = "user"
        Main.Pass = "pw"
        AddCamera(1, "Hall", "lansato", 18081, "relais")
        AddCamera(2, "Quai", "visiona", 18084, "poussoir")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.ShouldClose = True
        ResetDalneza()
    End Sub

    Private Function Call_(ByVal name As String, ParamArray args As Object()) As Object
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
        Main.SerialPort(a) = webPort + 1
        Main.RtpPort(a) = webPort + 2
        Main.Vx(a) = a
        Main.Relais(a) = relais
        Main.SoundFromNr(a) = a
        Main.Endpoint(a) = "127.0.0.1"
        Dim tile As New PictureBox With {.Name = a.ToString, .Size = New Size(73, 60), .Location = New Point(73 * a - 73, 0)}
        Main.CamContainer.Controls.Add(tile)
        AddHandler tile.MouseDown, Sub(s, e) Call_("CamMd", s, e)
        AddHandler tile.MouseUp, Sub(s, e) Call_("CamMu", s, e)
        AddHandler tile.MouseHover, AddressOf Main.CamMouseHover
        tile.BackgroundImage = Call_("BuildCamPic", type, nom, a.ToString, False, False, False)
    End Sub

    Private Function Tile(ByVal a As Integer) As PictureBox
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
        Dim log As String = Path.Combine(StandInData(), "port-" & port & ".log")
        If Not File.Exists(log) Then Return New String() {}
        Return File.ReadAllLines(log).Select(Function(l) l.Substring(13)).ToArray()
    End Function

    Private Function ReceivedWithin(ByVal port As Integer, ByVal expected As String()) As String()
        PumpUntil(Function() Received(port).Length >= expected.Length, 5)
        Return Received(port)
    End Function

    <Fact>
    Public Sub D8_TheWatchFindsTheCamerasUpAndDown()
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
    Public Sub D9_ATileClickConnectsAndASecondClickDisconnects()
        ClickOn(Tile(1))
        Assert.Equal(1, Main.CamNr)
        Assert.Equal(1027, Main.AxisServ.Status)
        Assert.StartsWith("axrtsp://127.0.0.1:18083/axis-media/media.amp?videocodec=h264&resolution=", Main.AxisServ.MediaURL)
        Assert.Contains("&videomaxbitrate=" & Main.DebitVideoTrackBar.Value & "&", Main.AxisServ.MediaURL)
        ' Each command has its own connection, so the stand-in may log them in another order.
        Assert.Equal({"0102F0010403", "0102F0FFFF0403", "0102FFFF410403", "0102FFFF4E0403"}, ReceivedWithin(18082, {"", "", "", ""}).OrderBy(Function(f) f))
        ClickOn(Tile(1))
        Assert.Equal(0, Main.CamNr)
        Assert.Equal(1, Main.AxisServ.Status)
        Assert.Equal({"0102F0430403", "0102F0430403", "0102FFFF430403"}, ReceivedWithin(18082, {"", "", "", "", "", "", ""}).Skip(4).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub D11_AHeldButtonOrKeyRepeatsItsFrameUntilReleased()
        Main.CamNr = 1
        EltavikPtzrTo(1)
        Raise(Main.HautBtn, "OnMouseDown", Press())
        Threading.Thread.Sleep(600)
        Raise(Main.HautBtn, "OnMouseUp", Press())
        Threading.Thread.Sleep(400)
        Dim held As Integer = Received(18082).Length
        Assert.True(held >= 3, held & " frames")
        Assert.All(Received(18082), Sub(f) Assert.Equal("0102FFFF470403", f))
        Threading.Thread.Sleep(400)
        Assert.Equal(held, Received(18082).Length)
        Raise(Main, "OnKeyDown", New KeyEventArgs(Keys.NumPad3))
        Threading.Thread.Sleep(400)
        Raise(Main, "OnKeyUp", New KeyEventArgs(Keys.NumPad3))
        Threading.Thread.Sleep(400)
        Assert.Contains("0102FFFF490403", Received(18082).Skip(held))
        Assert.Contains("0102FFFF4A0403", Received(18082).Skip(held))
    End Sub

    Private Sub EltavikPtzrTo(ByVal a As Integer)
        Dalneza.EltavikPtzr.SetServ(Main.Endpoint(a), Main.SerialPort(a))
    End Sub

    <Fact>
    Public Sub D11_RailAutoAndLightSendTheirSingleFrame()
        Main.CamNr = 1
        EltavikPtzrTo(1)
        For Each button As Control In {Main.RailGaucheBtn, Main.RailDroiteBtn, Main.RailStopBtn, Main.AutoBtn, Main.AmpouleBtn}
            ClickOn(button)
        Next
        Assert.Equal({"0102FFFF420403", "0102FFFF440403", "0102FFFF450403", "0102FFFF4D0403", "0102FFFF4E0403"}, ReceivedWithin(18082, {"", "", "", "", ""}).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub D12_RelaisTogglesOutputOneAndGetportOneReadsItBack()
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
    Public Sub D12_PoussoirPulsesAndVisionaLightGoesThroughPortOne()
        Main.CamNr = 2
        ClickOn(Main.Relais1Btn)
        ClickOn(Main.Relais2Btn)
        Assert.False(Main.PortOne)
        ClickOn(Main.AmpouleBtn)
        Assert.True(Main.PortOne)
        Assert.Equal({"?action=1:/500\", "?action=2:/500\", "?action=1:/"}, Received(18084))
    End Sub

End Class
