' Holds the main window's camera watching, recording, snapshot, settings and menu handlers. The
' BackCamChecker worker starts one thread per camera that is not on screen. Each thread tries the
' ARP table first, then a TCP connect, stores the result in Endpoint and Lan, and raises
' CamStatus. CamStatus_Changed then redraws the camera tiles and may auto-connect. When the worker
' completes it is restarted, and this continues until Form_Closing sets ShouldClose. Settings go
' through SaveReg and LoadReg as strings under one registry key, so callers convert the text back
' to Boolean or Integer.
Imports System.Windows.Forms
Imports System.IO
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Threading
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' On release the normal image comes back, and the click sound plays only when the
    ''' SoundActivated setting reads "True". Any audio error is swallowed so a snapshot is never
    ''' blocked by sound.
    ''' </summary>
    Private Sub Photo_MU() Handles Photo.MouseUp
        Photo.Image = My.Resources.photo
        Try
            If LoadReg("SoundActivated", "True") Then
                My.Computer.Audio.Play(My.Resources.photo1, AudioPlayMode.Background) ' cliik sound
            End If
        Catch e As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resources ending in "_i" are the pressed look of a button; each MouseUp handler puts the
    ''' plain image back.
    ''' </summary>
    Private Sub RecVid_MD() Handles RecVid.MouseDown
        RecVid.Image = My.Resources.rec_i
    End Sub

    Private Sub RecVid_MU() Handles RecVid.MouseUp
        RecVid.Image = My.Resources.rec
    End Sub

    ''' <summary>
    ''' Only shows the pressed image for the current mute state; the state itself changes on
    ''' MouseUp.
    ''' </summary>
    Private Sub SoundMD() Handles Sound.MouseDown
        If SoundObject.Mute Then
            Sound.Image = My.Resources.sound_mute_i
        Else
            Sound.Image = My.Resources.sound_i
        End If
    End Sub

    ''' <summary>
    ''' The state is flipped before the image is chosen, so the image shows the new state.
    ''' </summary>
    Private Sub SoundMU() Handles Sound.MouseUp
        SoundObject.Mute = StateInverter(SoundObject.Mute)
        If SoundObject.Mute Then
            Sound.Image = My.Resources.sound_mute
        Else
            Sound.Image = My.Resources.sound
        End If
    End Sub

    ''' <summary>
    ''' Sets mute from code without a click, keeping the icon in step with SoundObject.Mute.
    ''' </summary>
    Private Sub SetMute(ByVal muted As Boolean)
        SoundObject.Mute = muted
        If muted Then
            Sound.Image = My.Resources.sound_mute
        Else
            Sound.Image = My.Resources.sound
        End If
    End Sub

    Private Sub Pictures_MouseDown() Handles Me.MouseDown, VideoPanel.MouseDown, Controleur.MouseDown, BtnPanel.MouseDown, VersionLabel.MouseDown ' drag a form borderless
        ReleaseCapture()
        ' HTCAPTION makes Windows treat the press as a title-bar drag.
        ' ReleaseCapture must come first so the control gives up the mouse.
        SendMessage(Me.Handle.ToInt32(), WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    ''' <summary>
    ''' Checks that Ip currently answers with the expected hardware address. Ip must be a dotted
    ''' IPv4 string, or Parse throws. SendARP fills the six bytes, and a nonzero return means no
    ''' answer. The bytes become two-digit hex with no separators, then are upper-cased: bytes 0A 1B
    ''' 2C 3D 4E 5F give "0A1B2C3D4E5F". Mac must be stored in exactly that form to match.
    ''' </summary>
    Private Function IsGoodServ(ByVal Ip As String, ByVal Mac As String) As Boolean
        Dim DestIP As System.Net.IPAddress = System.Net.IPAddress.Parse(Ip)
        Dim Srce As Integer = 0
        Dim MacAddr() As Byte = New Byte(5) {}
        Dim MacAddrLen As System.UInt32 = MacAddr.Length
        If SendARP(BitConverter.ToInt32(DestIP.GetAddressBytes(), 0), Srce, MacAddr, MacAddrLen) <> 0 Then Return False
        Dim MacStr() As String = New String(MacAddrLen - 1) {}

        For i As Integer = 0 To MacAddrLen - 1
            MacStr(i) = MacAddr(i).ToString("x2")
        Next

        If String.Join("", MacStr).ToUpper = Mac Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Push-to-talk. While the button is held, audio is sent to the camera listed as the sound
    ''' source for CamNr, using its current Endpoint and WebPort, at the microphone slider's volume.
    ''' </summary>
    Private Sub ParlerBtn_MD() Handles ParlerBtn.MouseDown
        SoundObject.AudioTransmitMute = False
        SoundObject.AudioTransmitURL = "http://" & Endpoint(SoundFromNr(CamNr)) & ":" & WebPort(SoundFromNr(CamNr)) & "/axis-cgi/audio/transmit.cgi"
        SoundObject.AudioTransmitVolume = VolumeMicTrackBar.Value
        SoundObject.AudioTransmitStart()
        ParlerBtn.Image = My.Resources.parler_i
    End Sub
    ''' <summary>
    ''' On release, sending is muted and stopped, and receiving is started again.
    ''' </summary>
    Private Sub ParlerBtn_MU() Handles ParlerBtn.MouseUp
        SoundObject.AudioTransmitMute = True
        SoundObject.AudioTransmitVolume = 0
        SoundObject.AudioTransmitStop()
        SoundObject.AudioReceiveStart()
        ParlerBtn.Image = My.Resources.parler
    End Sub

    ''' <summary>
    ''' Returns True only if a TCP connection to Addr:Port completes within the wait. Any exception,
    ''' for example a failed name lookup, gives False.
    ''' </summary>
    Public Function CheckPort(ByVal Addr As String, ByVal Port As Integer) As Boolean
        Try
            Dim socket As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, _
                                                                        System.Net.Sockets.SocketType.Stream, _
                                                                        System.Net.Sockets.ProtocolType.Tcp)
            Dim result As IAsyncResult = socket.BeginConnect(Addr, Port, Nothing, Nothing)

            ' Waits at most 500 ms for the connect attempt; a refused one ends in time too, unconnected.
            CheckPort = result.AsyncWaitHandle.WaitOne(500, True) AndAlso socket.Connected
            ' Closing also drops an attempt that is still pending after the timeout.
            socket.Close()

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs on the background worker. Cameras are numbered from 1, and the list ends at the first
    ''' empty Ip entry. The main and PiP cameras are skipped, so they never raise an event here.
    ''' </summary>
    Public Sub CheckCams() Handles BackCamChecker.DoWork
        Dim i As Integer = 1
        Do While Ip(i) <> "" ' for each configured cam
            If CamNr <> i And CamNrPiP <> i Then ' if it is the current cam , dont check it 
                ' trd is reused for each camera; each thread is background, so it cannot hold the
                ' process open.
                trd = New System.Threading.Thread(AddressOf CheckCam)
                trd.Name = CStr(i)
                trd.IsBackground = True
                trd.Start()
                ' The probes start 20 ms apart.
                Thread.Sleep(20)
            End If
            i += 1
        Loop
        ' Gives the probe threads time to finish before RunWorkerCompleted starts the next round,
        ' so a round lasts about five seconds or more.
        Thread.Sleep(5000) ' wait for the threads 
    End Sub
    ''' <summary>
    ''' Resolves one camera in order of preference. The LAN address wins if the ARP reply carries
    ''' the stored MAC. Otherwise the DNS name is used if the web port accepts a connection. An
    ''' empty Endpoint marks the camera as unreachable.
    ''' </summary>
    Private Sub CheckCam() ' run on thread
        ' The camera number arrives as the thread's own name, set just before Start.
        Dim camera As Integer = CInt(Thread.CurrentThread.Name)
        Dim PreviousAddress As String = Endpoint(camera) ' store the old adress
        If IsGoodServ(Ip(camera), MacAdress(camera)) Then 'first try : check the arp table
            Endpoint(camera) = Ip(camera)
            Lan(camera) = True
        ElseIf CheckPort(Dns(camera), CInt(WebPort(camera))) Then ' second try : check the port
            Endpoint(camera) = Dns(camera)
            Lan(camera) = False
        Else
            Endpoint(camera) = "" ' fail
            Lan(camera) = False
        End If
        ' The handler reads EventOnCamNr to know which camera changed, so the probes hand their
        ' events on one at a time.
        SyncLock CamStatus
            EventOnCamNr = camera
            CamStatus.RaiseEvents()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Keeps the watch loop running; only ShouldClose, set while closing, stops it.
    ''' </summary>
    Public Sub CheckCamsAgain() Handles BackCamChecker.RunWorkerCompleted
        If Not ShouldClose Then
            BackCamChecker.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Runs once per probe. Tile controls are named by camera number, so control.Name indexes Type,
    ''' Nom, Endpoint and Lan. The tile of the camera that raised the event is rebuilt. The main and
    ''' PiP tiles are rebuilt on every event, and their playing flag comes from whether their player
    ''' container is visible.
    ''' </summary>
    Public Sub CamStatus_Changed() Handles CamStatus.Changed ' called when a cam is found (or not) in a thread 
        ' LoadReg returns text, which is converted here to Integer and Boolean.
        Dim CamAutoConnectNr As Integer = LoadReg("AutoConnectCamNr", "0"), AutoConnectActif As Boolean = LoadReg("AutoConnectActif", "False")
        For Each control As Object In CamContainer.Controls
            Select Case control.name ' update the cam container 
                Case EventOnCamNr ' if it is the event on cam nr, update 
                    control.BackgroundImage = BuildCamPic([Type](control.Name), Nom(control.Name), control.Name, StateInverter(Endpoint(control.Name) = ""), False, Lan(control.Name))
                    ' Auto-connect fires only when the changed camera is the saved one, is
                    ' reachable, the option is on, and AutoConnectDone is still false.
                    If Not Endpoint(control.Name) = "" And CamAutoConnectNr = control.name And AutoConnectActif And Not AutoConnectDone Then
                        ' Pending UI messages are handled and there is a 1.5 s pause before
                        ' connecting.
                        Application.DoEvents()
                        System.Threading.Thread.Sleep(1500)
                        CamConnect(LoadReg("AutoConnectCamNr", "z"))
                    End If
                Case CamNr ' if the if it is the event on current cam and playing , update the player 
                    control.BackgroundImage = BuildCamPic([Type](control.Name), Nom(control.Name), control.Name, StateInverter(Endpoint(control.Name) = ""), AxisContainer.Visible, Lan(control.Name))
                Case CamNrPiP ' if it is the event on current PiP and playing, update the player 
                    control.BackgroundImage = BuildCamPic([Type](control.Name), Nom(control.Name), control.Name, StateInverter(Endpoint(control.Name) = ""), AxisServPipContainer.Visible, Lan(control.Name))
            End Select
        Next
        ' Cleared so a later event cannot be mistaken for this camera.
        EventOnCamNr = 0 ' reinit event
    End Sub

    Private Sub Form_Closing() Handles Me.FormClosing
        ' Application.Exit below closes this form again: the state is saved once.
        If ShouldClose Then Exit Sub
        ShouldClose = True
        BackCamChecker.CancelAsync() ' cancel async worker
        ' For each player that is showing, the PTZ helper is pointed at that camera's endpoint and
        ' serial port, CamStop and ChfOff are sent, and playback stops.
        If AxisServ.Visible Then
            EltavikPtzr.SetServ(Endpoint(CamNr), SerialPort(CamNr))
            EltavikPtzr.CamStop(Vx(CamNr))
            EltavikPtzr.ChfOff()
            AxisServ.Stop()
        End If
        If AxisServPip.Visible Then
            EltavikPtzr.SetServ(Endpoint(CamNrPiP), SerialPort(CamNrPiP))
            EltavikPtzr.CamStop(Vx(CamNrPiP))
            EltavikPtzr.ChfOff()
            AxisServPip.Stop()
        End If
        Try
            ' Throws when nothing is selected, which is the case when no configuration is loaded;
            ' the name is then not saved.
            SaveReg("LastIdentifiant", findconf.IdentifiantList.SelectedItem.ToString())
        Catch e As Exception 'no conf loaded
        End Try
        SaveReg("Volume", VolumeTrackBar.Value)
        SaveReg("VolumeMic", VolumeMicTrackBar.Value)
        SaveReg("Mute", SoundObject.Mute)
        findconf.Close()
        ' A "virtualize" marker file beside the program makes every file in Confs be deleted on
        ' exit. A file that cannot be deleted is skipped.
        If File.Exists(Application.StartupPath & "\virtualize") Then ' if in virtual reality, delete conf xml
            Dim files() As String = Directory.GetFiles(Application.StartupPath & "\Confs")
            For Each confFile As String In files
                Try
                    IO.File.Delete(confFile)
                Catch ex As Exception
                End Try
            Next
        End If
        Application.Exit()
    End Sub
    ''' <summary>
    ''' The Interval doubles as a one-bit flag. 1000 means the square image was shown last and 1001
    ''' means the blink image was. Each tick swaps both, so the two images alternate about once a
    ''' second.
    ''' </summary>
    Public Sub RecBlinkInverter() Handles RecBlink.Tick
        If RecBlink.Interval = 1000 Then
            RecBlink.Interval = 1001
            RecVid.Image = My.Resources.rec_blink
        Else
            RecBlink.Interval = 1000
            RecVid.Image = My.Resources.rec_square
        End If
    End Sub
    ''' <summary>
    ''' RecBlink.Enabled serves as the "recording" state: a running timer means a recording is in
    ''' progress.
    ''' </summary>
    Private Sub RecVid_Click() Handles RecVid.Click
        If RecBlink.Enabled Then
            RecVid.Image = My.Resources.rec ' stop recording
            RecBlink.Stop()
            AxisServ.StopRecord()
        Else 'start recording
            AxisServ.EnableRecording = True
            Dim dateheure As DateTime = Now
            Dim Heure As String, Minute As String, Mois As String, Jour As String
            ' Pads each part to two digits: hour 9 becomes "09" and hour 14 stays "14".
            If dateheure.Hour < 10 Then 'prepare showing date under 2 digit
                Heure = "0" & Now.Hour
            Else
                Heure = Now.Hour
            End If
            If Now.Minute < 10 Then
                Minute = "0" & Now.Minute
            Else
                Minute = Now.Minute
            End If
            If Now.Month < 10 Then
                Mois = "0" & Now.Month
            Else
                Mois = Now.Month
            End If
            If Now.Day < 10 Then ' end of prepare
                Jour = "0" & Now.Day
            Else
                Jour = Now.Day
            End If


            ' The file name is <identifiant>_<year>_<MM>_<DD>-<HH>h<mm>.asf, in DossierEnreg or in
            ' the Enregistrements folder beside the program.
            AxisServ.StartRecord(LoadReg("DossierEnreg", Application.StartupPath & "\Enregistrements") & "\" & findconf.IdentifiantList.SelectedItem & "_" & Now.Year & "_" & Mois & "_" & Jour & "-" & Heure & "h" & Minute & ".asf") ' start recording
            ' Starting at 1000 makes the first tick show the blink image.
            RecBlink.Interval = 1000
            RecBlink.Start()
        End If
    End Sub

    Private Sub Photo_Click() Handles Photo.Click
        Dim dateheure As DateTime = Now
        Dim Heure As String, Minute As String, Mois As String, Jour As String
        If dateheure.Hour < 10 Then ' prepare showing date under 2 digit
            Heure = "0" & Now.Hour
        Else
            Heure = Now.Hour
        End If
        If Now.Minute < 10 Then
            Minute = "0" & Now.Minute
        Else
            Minute = Now.Minute
        End If
        If Now.Month < 10 Then
            Mois = "0" & Now.Month
        Else
            Mois = Now.Month
        End If
        If Now.Day < 10 Then ' end of prepare
            Jour = "0" & Now.Day
        Else
            Jour = Now.Day
        End If
        ' secs keeps the second of the previous snapshot. Three clicks within one second give
        ' suffixes _1, _2 and _3. A click in a later second starts again at _1.
        If secs = Now.Second Then ' increment unic picture name if same second ( you press a lot of times)
            PhotoCounter += 1
        Else
            PhotoCounter = 1
        End If
        secs = Now.Second
        ' Saves to DossierPhoto, or to Photos beside the program, as
        ' <identifiant>_<year>_<MM>_<DD>-<HH>h<mm>_<counter>.jpg.
        AxisServ.SaveCurrentImage(0, LoadReg("DossierPhoto", Application.StartupPath & "\Photos") & "\" & findconf.IdentifiantList.SelectedItem & "_" & Now.Year & "_" & Mois & "_" & Jour & "-" & Heure & "h" & Minute & "_" & PhotoCounter & ".jpg") ' save current image as XXX.jpg
    End Sub

    ''' <summary>
    ''' Every setting is stored as text, so a Boolean is saved as "True" or "False".
    ''' </summary>
    Public Sub SaveReg(ByVal Setting As String, ByVal Value As String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Eltavik\Dalneza\", Setting, Value)
    End Sub
    ''' <summary>
    ''' Registry.GetValue returns Defaut when the value is absent, but Nothing when the key itself
    ''' is absent. ToString then throws, and the Catch returns Defaut instead.
    ''' </summary>
    Public Function LoadReg(ByVal Setting As String, ByVal Defaut As String) As String
        Try
            Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Eltavik\Dalneza\", Setting, Defaut).ToString
        Catch ex As Exception
            Return Defaut
        End Try
    End Function

    ''' <summary>
    ''' Opens the play menu just inside the button's top-left corner.
    ''' </summary>
    Private Sub PlayVid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayVid.Click
        sender.enabled = True
        PlayContext.Show(sender, 2, 2)
    End Sub

    Private Sub LireUnEnregistrement_Click() Handles LireUnEnregistrementToolStripMenuItem.Click
        OpenWithViewer(LoadReg("DossierEnreg", Application.StartupPath & "\Enregistrements"))
    End Sub

    Private Sub AfficherUnePhoto_Click() Handles AfficherUnePhotoToolStripMenuItem.Click
        OpenWithViewer(LoadReg("DossierPhoto", Application.StartupPath & "\Photos"))
    End Sub

    ''' <summary>
    ''' Lets the user pick a file of the folder, then opens it with the system's viewer.
    ''' </summary>
    Private Sub OpenWithViewer(ByVal folder As String)
        Dim ofd As New OpenFileDialog
        ofd.InitialDirectory = folder
        If ofd.ShowDialog() = DialogResult.OK Then Process.Start(ofd.FileName)
    End Sub

    ''' <summary>
    ''' Lowers the video bitrate slider by one large step, clamped so it never goes below MinValue.
    ''' For example, a value of 3 with a step of 5 gives MinValue when that is 0.
    ''' </summary>
    Private Sub Perf_MD() Handles Perf.MouseDown
        Perf.Image = My.Resources.perf_i
    End Sub

    Private Sub Perf_MU() Handles Perf.MouseUp
        Perf.Image = My.Resources.perf
        DebitVideoTrackBar.Value = Math.Max(DebitVideoTrackBar.MinValue, DebitVideoTrackBar.Value - DebitVideoTrackBar.ChangeLarge)
    End Sub

    Private Sub Qual_MD() Handles Qual.MouseDown
        Qual.Image = My.Resources.qual_i
    End Sub

    ''' <summary>
    ''' Raises the bitrate slider by one large step, clamped at MaxValue.
    ''' </summary>
    Private Sub Qual_MU() Handles Qual.MouseUp
        Qual.Image = My.Resources.qual
        DebitVideoTrackBar.Value = Math.Min(DebitVideoTrackBar.MaxValue, DebitVideoTrackBar.Value + DebitVideoTrackBar.ChangeLarge)
    End Sub

    Private Sub QuitterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitterToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub AfficherLaConfToolStripMenuItem_Click() Handles AfficherLaConfToolStripMenuItem.Click
        ConfMaker.ShowDialog()
    End Sub

    ''' <summary>
    ''' The configuration editor entry is shown only when both the SALogin and SAPass settings are
    ''' non-empty.
    ''' </summary>
    Public Sub ConfEditVisible()
        If LoadReg("SALogin", "") <> "" And LoadReg("SAPass", "") <> "" Then
            AfficherLaConfToolStripMenuItem.Visible = True
        Else
            AfficherLaConfToolStripMenuItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The click only flips the check mark; CheckedChanged saves it, so a change made from code is
    ''' saved as well.
    ''' </summary>
    Private Sub Autoconnect_Click() Handles AutoconnectToolStripMenuItem.Click
        AutoconnectToolStripMenuItem.Checked = StateInverter(AutoconnectToolStripMenuItem.Checked)
    End Sub

    Private Sub Autoconnect_CheckedChanged() Handles AutoconnectToolStripMenuItem.CheckedChanged
        SaveReg("AutoConnectActif", AutoconnectToolStripMenuItem.Checked)
    End Sub

    ''' <summary>
    ''' Remembers the current identifiant and camera. CamStatus_Changed reads AutoConnectCamNr to
    ''' connect to that camera once it is found.
    ''' </summary>
    Private Sub SauverLetatActuel_Click() Handles SauverLétatActuelToolStripMenuItem.Click
        SaveReg("AutoConnectIdentifiant", findconf.IdentifiantList.SelectedItem)
        SaveReg("AutoConnectCamNr", CamNr)
    End Sub

    Private Sub EclairageAuto_Click() Handles EclairageAutoToolStripMenuItem.Click
        EclairageAutoToolStripMenuItem.Checked = StateInverter(EclairageAutoToolStripMenuItem.Checked)
        SaveReg("EclairageAuto", EclairageAutoToolStripMenuItem.Checked)
    End Sub

    ''' <summary>
    ''' Handles both the menu item and the release of the diagnostic button; restoring the button
    ''' image is harmless for the menu.
    ''' </summary>
    Private Sub Diagnostic_Click() Handles DiagnosticRéseauToolStripMenuItem.Click, Diag_btn.MouseUp
        Diag_btn.Image = My.Resources.diag
        Diagnostic.ShowDialog()
    End Sub

    Private Sub Diag_btn_MD() Handles Diag_btn.MouseDown
        Diag_btn.Image = My.Resources.diag_i
    End Sub

    ''' <summary>
    ''' The help pages open through a fixed browser executable path.
    ''' </summary>
    Private Sub Manuel_Click() Handles ManuelToolStripMenuItem.Click
        Shell("c:\program files\Internet Explorer\iexplore.exe http://www.support-vendor.example/support/manuel", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Support_Click() Handles SupportToolStripMenuItem.Click
        Shell("c:\program files\Internet Explorer\iexplore.exe http://www.support-vendor.example/support/", AppWinStyle.NormalFocus)
    End Sub

    Private Sub PriseEnMain_Click() Handles PriseEnMainÀDistanceToolStripMenuItem.Click
        Shell("c:\program files\Internet Explorer\iexplore.exe http://www.support-vendor.example/support/assistance", AppWinStyle.NormalFocus)
    End Sub

    Private Sub MiseAJour_Click() Handles MiseÀJourToolStripMenuItem.Click
        ' The updater sits beside the program; it refuses to install while Dalneza runs.
        Process.Start(IO.Path.Combine(Application.StartupPath, "Lansato4Updater.exe"))
    End Sub

    Private Sub ViaUpnpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViaUpnpToolStripMenuItem.Click
        Upnp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Takes the first address of this host and replaces its last part with 1, so a.b.c.d becomes
    ''' a.b.c.1. That address is then opened in the browser.
    ''' </summary>
    Private Sub ManuellementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManuellementToolStripMenuItem.Click
        Dim Localadress As String
        Dim AdressList As System.Net.IPAddress() = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName()).AddressList
        Localadress = AdressList.GetValue(0).ToString
        Shell("c:\program files\Internet Explorer\iexplore.exe http://" & Localadress.Substring(0, Localadress.LastIndexOf(".") + 1) & "1", AppWinStyle.NormalFocus)
    End Sub
    ''' <summary>
    ''' UpdateMode False tells the downloader to fetch a new identifiant. Afterwards the list is
    ''' reloaded, and its first entry is selected if there is one.
    ''' </summary>
    Private Sub Download_Another_Identifiant() Handles DepuisInternetToolStripMenuItem1.Click
        UpdateMode = False
        ConfDownloader.ShowDialog()
        findconf.PopulateIdentifiant()
        If findconf.IdentifiantList.Items.Count > 0 Then
            findconf.IdentifiantList.SelectedIndex = 0
        End If
    End Sub

    Private Sub Update_Identifiant() Handles MettreÀJourToolStripMenuItem1.Click
        UpdateMode = True
        ConfDownloader.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies the chosen .in5 file into Confs beside the program, replacing any file with the same
    ''' name.
    ''' </summary>
    Private Sub Import_Identifiant() Handles DepuisUnFichierToolStripMenuItem1.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Identifiant (*.in5)|*.in5"
        If ofd.ShowDialog() = DialogResult.OK Then
            Dim target As String = IO.Path.Combine(Application.StartupPath, "Confs", IO.Path.GetFileName(ofd.FileName))
            ' A file chosen in Confs is already there: copied onto itself, it would be emptied.
            If IO.Path.GetFullPath(ofd.FileName) <> IO.Path.GetFullPath(target) Then IO.File.Copy(ofd.FileName, target, True)
        End If
    End Sub

    ''' <summary>
    ''' Deletes Confs\&lt;selected identifiant&gt;.in5 after confirmation, which is the name that
    ''' Import_Identifiant gives the file.
    ''' </summary>
    Private Sub Delete_Identifiant() Handles SupprimerToolStripMenuItem1.Click
        If MsgBox("Supprimer l'identifiant " & findconf.IdentifiantList.SelectedItem & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            IO.File.Delete(Application.StartupPath & "\Confs\" & findconf.IdentifiantList.SelectedItem & ".in5")
        End If
    End Sub

End Class
