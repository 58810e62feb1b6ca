''' <summary>
''' The star menu and the light button's menu, through their items as the program joins them.
''' </summary>
Public Class StarMenuTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so the reset runs both
    ''' before and after every test; registry values and open forms from one test then never reach
    ''' the next.
    ''' </summary>
    Public Sub New()
        ResetDalneza()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ResetDalneza()
    End Sub

    ''' <summary>
    ''' Each read goes through My.Forms, so after the forms are dropped and the program is started
    ''' again it returns the form of the new start, not the old one.
    ''' </summary>
    Private ReadOnly Property Main As Dalneza.Form1
        Get
            Return Dalneza.My.MyProject.Forms.Form1
        End Get
    End Property

    <Fact>
    Public Sub AutoconnectAndSaveStateSelectTheSavedIdentifiantAtTheNextStart()
        ' Two identifiants are needed so the choice can be proven: beta is picked in the popup,
        ' saved with camera 2, and then LastIdentifiant is pointed at alpha before the restart.
        MakeIdentifiant("alpha", "Alpha")
        MakeIdentifiant("beta", "Beta")
        StartDalneza()
        Dim list = Dalneza.My.MyProject.Forms.findconf.IdentifiantList
        ' The selection is made while the popup is open, and the popup is then closed so the test
        ' can go on.
        WithDialog(Sub() list.SelectedItem = "beta", Sub(f) f.Close())
        Main.CamNr = 2
        ' A file added to Confs while the popup is hidden leaves the loaded identifiant selected.
        MakeIdentifiant("gamma", "Gamma")
        ' The wait's result is not asserted: it only gives the program time to react to the new
        ' file, and the saved identifiant below must still be beta.
        PumpUntil(Function() list.SelectedItem Is Nothing, 1)
        Main.AutoconnectToolStripMenuItem.PerformClick()
        Main.SauverLétatActuelToolStripMenuItem.PerformClick()
        ' Settings are stored as strings, so the flag reads "True" and the camera number reads
        ' "2".
        Assert.Equal("True", GetReg("AutoConnectActif"))
        Assert.Equal("beta", GetReg("AutoConnectIdentifiant"))
        Assert.Equal("2", GetReg("AutoConnectCamNr"))
        ' With LastIdentifiant naming alpha, only AutoConnectIdentifiant can make beta the
        ' selection after the restart.
        SetReg("LastIdentifiant", "alpha")
        ' Dropping the forms and starting again plays a new start, which reads the saved state.
        DropForms()
        StartDalneza()
        Assert.True(Main.AutoconnectToolStripMenuItem.Checked)
        Assert.Equal("beta", Dalneza.My.MyProject.Forms.findconf.IdentifiantList.SelectedItem)
    End Sub

    <Fact>
    Public Sub ThePanelsButtonsLieWithinTheWindow()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        For Each button As Control In {Main.MenuEtoile, Main.AutoBtn, Main.AmpouleBtn, Main.ParlerBtn, Main.Diag_btn}
            ' The button's rectangle goes to screen coordinates and back into the main form's
            ' client coordinates, so buttons nested in panels are checked against the window
            ' itself; the button's name tells which one failed.
            Assert.True(Main.ClientRectangle.Contains(Main.RectangleToClient(button.RectangleToScreen(button.ClientRectangle))), button.Name)
        Next
    End Sub

    <Fact>
    Public Sub EclairageAutoTogglesTheSavedSettingTheLightButtonShows()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        ' Right mouse up on the light button opens its menu; the item starts checked.
        Raise(Main.AmpouleBtn, "OnMouseUp", Press(MouseButtons.Right))
        Assert.True(Main.EclairageAutoToolStripMenuItem.Checked)
        ' Each click toggles the setting: the first writes "False" and stops the light from being
        ' cut, and the second turns it back on.
        Main.EclairageAutoToolStripMenuItem.PerformClick()
        Assert.Equal("False", GetReg("EclairageAuto"))
        Assert.False(Main.ShouldCutLight())
        Main.EclairageAutoToolStripMenuItem.PerformClick()
        Assert.True(Main.ShouldCutLight())
    End Sub

    <Fact>
    Public Sub ConfigurationEditsTheSettingsAndShowsEditerLaConfWithTheSALogin()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        ' The item is hidden until a configuration with an SA login has been saved.
        Assert.False(Main.AfficherLaConfToolStripMenuItem.Available)
        Main.ConfigurationToolStripMenuItem.PerformClick()
        Dim config = Dalneza.My.MyProject.Forms.Config
        Assert.True(config.Visible)
        ' Backslashes are turned into slashes so the default Photos folder under the startup path
        ' compares the same whichever separator the form writes.
        Assert.Equal(Path.Combine(Application.StartupPath, "Photos"), config.DossierPhoto.Text.Replace("\", "/"))
        Assert.True(config.SoundActivated.Checked)
        config.DossierEnreg.Text = "/tmp/videos"
        config.SoundActivated.Checked = False
        config.SALogin.Text = "sa"
        config.SAPass.Text = "pw"
        ' OK saves the fields to the registry and makes the hidden item available.
        config.OK_Button.PerformClick()
        Assert.Equal("/tmp/videos", GetReg("DossierEnreg"))
        Assert.Equal("False", GetReg("SoundActivated"))
        Assert.True(Main.AfficherLaConfToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub MiseAJourDalnezaStartsTheUpdaterBesideIt()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        Main.MiseÀJourToolStripMenuItem.PerformClick()
        Dim updater As Process = Nothing
        ' The updater is found by its command line, read from /proc, rather than by process name.
        Assert.True(PumpUntil(Function()
                                  updater = Process.GetProcesses().FirstOrDefault(Function(p) CommandLine(p).Contains("Lansato4Updater.exe"))
                                  Return updater IsNot Nothing
                              End Function))
        Try
            ' Started from a wrong path, it would end at once.
            Threading.Thread.Sleep(3000)
            Assert.False(updater.HasExited)
        Finally
            ' Killing it in Finally keeps the updater from outliving a failed assertion.
            updater.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Linux exposes each process's command line, NUL-separated, in /proc; a process whose entry
    ''' can't be read gives an empty string and the search goes on.
    ''' </summary>
    Private Function CommandLine(ByVal p As Process) As String
        Try
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline")
        Catch ex As IOException
            Return ""
        End Try
    End Function

    <Fact>
    Public Sub DiagnosticPingsTheNetworkOfTheSetting()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        ' The prefix puts every address the diagnostic builds on the loopback network, so the
        ' router and the listed access points answer.
        SetReg("ReseauLocal", "127.0.0.")
        Dim lines As String() = Nothing
        WithDialog(Sub() Raise(Main.Diag_btn, "OnMouseUp", Press()),
                   Sub(f)
                       Dim diag = CType(f, Dalneza.Diagnostic)
                       ' The pings fill the list while the dialog is open, so the list is read
                       ' only once the progress bar reaches 100, waiting up to 60.
                       PumpUntil(Function() diag.DiagProgress.Value = 100, 60)
                       lines = diag.ListDiag.Items.Cast(Of String)().ToArray()
                       f.Close()
                   End Sub)
        Assert.Equal("Version Soft: 5.0.0.0", lines(0))
        Assert.Equal("Routeur visible: OUI", lines(3))
        Assert.Equal("Bornes Wifi EXT Visibles: 116,117,118,151,152,153.", lines(4))
    End Sub

    <Fact>
    Public Sub UpnpMapsTheThreePortsOfTheLanServers()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        ' Server slot 1 is marked as local with three ports. Listed, they come out as 18082,
        ' 18081, 18083 (serial, web, RTP); applied, they come out in ascending order.
        Main.Lan(1) = True
        Main.Ip(1) = "127.0.0.1"
        Main.WebPort(1) = "18081"
        Main.SerialPort(1) = "18082"
        Main.RtpPort(1) = "18083"
        Dim router = New HNetCfg.NATUPnP().StaticPortMappingCollection
        ' Clearing the router's mappings first means only the three made by this run are counted
        ' below.
        router.Clear()
        Dim listed As String() = Nothing, applied As String() = Nothing
        WithDialog(Sub() Main.ViaUpnpToolStripMenuItem.PerformClick(),
                   Sub(f)
                       Dim upnp = CType(f, Dalneza.Upnp)
                       listed = upnp.ResultList.Items.Cast(Of String)().ToArray()
                       upnp.Appliquer_Btn.PerformClick()
                       applied = upnp.ResultList.Items.Cast(Of String)().ToArray()
                       f.Close()
                   End Sub)
        Assert.Equal({"Serveur 1-127.0.0.1", "18082", "18081", "18083", "---"}, listed)
        Assert.Equal({"Serveur 1-127.0.0.1", "18081 -Succès", "18082 -Succès", "18083 -Succès", "---"}, applied)
        Assert.Equal({18081, 18082, 18083}, router.Select(Function(m) m.ExternalPort).ToArray())
        ' Every mapping must point to the server's address, not just the right ports.
        Assert.All(router, Sub(m) Assert.Equal("127.0.0.1", m.InternalClient))
    End Sub

End Class
