' Button handlers that drive a pan-tilt-zoom controller and relay outputs for the current camera
' (index CamNr), plus painting of the video panel background and fullscreen toggling of the video
' viewers. Each direction and zoom button swaps to its pressed image on mouse down and sends a
' Start command, then restores its image and sends the matching Halt on mouse up, so motion lasts
' only while the button is held. Every command goes through EltavikPtzr with Vx(SendPtzrToCam())
' as its argument. Relay buttons choose their behaviour from the mode string in Relais(CamNr).
' Most handlers swallow exceptions silently.
Imports System.Threading
Imports System.Drawing.Bitmap
Imports System.Drawing.Drawing2D
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws the panel background as a new bitmap sized to the panel: translucent black fill, the
    ''' logo near the centre and a white border.
    ''' </summary>
    Private Sub videopanel_paint()
        Try
            Dim videopanelgrafx As Graphics
            Dim panelheight As Integer = VideoPanel.Height
            Dim panelwidth As Integer = VideoPanel.Width
            ' "/" yields a Double that is rounded when stored as Integer. For example, an 800x600
            ' panel gives logoheight 600/2-100 = 200 and logowidth 760/2-150 = 230. The logo is
            ' always drawn at 326x165, so on a small panel these offsets go negative and the logo
            ' is clipped.
            Dim logoheight As Integer = ((panelheight / 2) - 100)
            Dim logowidth As Integer = (((panelwidth - 40) / 2) - 150)
            Dim currentpanelimg As New Bitmap(panelwidth, panelheight)
            videopanelgrafx = Graphics.FromImage(currentpanelimg)
            ' Alpha 75 keeps the fill semi-transparent rather than solid black.
            videopanelgrafx.Clear(Color.FromArgb(75, 0, 0, 0))
            videopanelgrafx.DrawImage(My.Resources.eltaviklogo, logowidth, logoheight, 326, 165)
            ' Two lines per edge make a 2-pixel border. The right and bottom edges use
            ' width-1/width-2 and height-1/height-2 so they fall inside the bitmap.
            videopanelgrafx.DrawLine(Pens.White, 0, 0, (panelwidth), 0)
            videopanelgrafx.DrawLine(Pens.White, 0, 1, (panelwidth), 1)
            videopanelgrafx.DrawLine(Pens.White, 0, 0, 0, (panelheight))
            videopanelgrafx.DrawLine(Pens.White, 1, 0, 1, (panelheight))
            videopanelgrafx.DrawLine(Pens.White, (panelwidth - 1), 0, (panelwidth - 1), (panelheight))
            videopanelgrafx.DrawLine(Pens.White, (panelwidth - 2), 0, (panelwidth - 2), (panelheight))
            videopanelgrafx.DrawLine(Pens.White, 0, (panelheight - 1), (panelwidth), (panelheight - 1))
            videopanelgrafx.DrawLine(Pens.White, 0, (panelheight - 2), (panelwidth), (panelheight - 2))
            videopanelgrafx.Dispose()
            ' Releases the previous bitmap before replacing it, so repeated repaints do not pile
            ' up GDI memory. The panel then holds the new bitmap until the next call disposes it.
            If VideoPanel.BackgroundImage IsNot Nothing Then VideoPanel.BackgroundImage.Dispose()
            ' Any failure, such as a zero-sized panel making the Bitmap constructor throw, leaves
            ' the old background in place.
            VideoPanel.BackgroundImage = currentpanelimg
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The image changes before the command is sent, so the button still looks pressed even if the
    ''' Start call throws. The release handler still sends Halt in that case.
    ''' </summary>
    Private Sub HautGaucheBtn_MouseDown() Handles HautGaucheBtn.MouseDown
        HautGaucheBtn.Image = My.Resources.diag_haut_gauche_
        Try
            EltavikPtzr.UpLeftStart(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HautGaucheBtn_MouseUp() Handles HautGaucheBtn.MouseUp
        HautGaucheBtn.Image = My.Resources.diag_haut_gauche
        Try
            EltavikPtzr.UpLeftHalt(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HautDroiteBtn_MouseDown() Handles HautDroiteBtn.MouseDown
        HautDroiteBtn.Image = My.Resources.diag_haut_droite_
        Try
            EltavikPtzr.UpRightStart(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HautDroiteBtn_MouseUp() Handles HautDroiteBtn.MouseUp
        HautDroiteBtn.Image = My.Resources.diag_haut_droite
        Try
            EltavikPtzr.UpRightHalt(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BasGaucheBtn_MouseDown() Handles BasGaucheBtn.MouseDown
        BasGaucheBtn.Image = My.Resources.diag_bas_gauche_
        Try
            EltavikPtzr.DownLeftStart(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BasGaucheBtn_MouseUp() Handles BasGaucheBtn.MouseUp
        BasGaucheBtn.Image = My.Resources.diag_bas_gauche
        Try
            EltavikPtzr.DownLeftHalt(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BasDroiteBtn_MouseDown() Handles BasDroiteBtn.MouseDown
        BasDroiteBtn.Image = My.Resources.diag_bas_droite_
        Try
            EltavikPtzr.DownRightStart(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BasDroiteBtn_MouseUp() Handles BasDroiteBtn.MouseUp
        BasDroiteBtn.Image = My.Resources.diag_bas_droite
        Try
            EltavikPtzr.DownRightHalt(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HautBtn_MouseDown() Handles HautBtn.MouseDown
        HautBtn.Image = My.Resources.haut_
        Try
            EltavikPtzr.UpStart(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HautBtn_MouseUp() Handles HautBtn.MouseUp
        HautBtn.Image = My.Resources.haut
        Try
            EltavikPtzr.UpHalt(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BasBtn_MouseDown() Handles BasBtn.MouseDown
        BasBtn.Image = My.Resources.bas_
        Try
            EltavikPtzr.DownStart(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BasBtn_MouseUp() Handles BasBtn.MouseUp
        BasBtn.Image = My.Resources.bas
        Try
            EltavikPtzr.DownHalt(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GaucheBtn_MouseDown() Handles GaucheBtn.MouseDown
        GaucheBtn.Image = My.Resources.gauche_
        Try
            EltavikPtzr.LeftStart(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GaucheBtn_MouseUp() Handles GaucheBtn.MouseUp
        GaucheBtn.Image = My.Resources.gauche
        Try
            EltavikPtzr.LeftHalt(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DroiteBtn_MouseDown() Handles DroiteBtn.MouseDown
        DroiteBtn.Image = My.Resources.droite_
        Try
            EltavikPtzr.RightStart(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DroiteBtn_MouseUp() Handles DroiteBtn.MouseUp
        DroiteBtn.Image = My.Resources.droite
        Try
            EltavikPtzr.RightHalt(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ToLower makes the mode match case-insensitive. "relais" and "poussoir" share the pressed
    ''' image. An unrecognised mode changes nothing, and a Nothing entry throws and is caught.
    ''' </summary>
    Private Sub relais1Btn_MouseDown() Handles Relais1Btn.MouseDown
        Try
            If Relais(CamNr).ToLower = "relais" Then
                Relais1Btn.Image = My.Resources.r1_
            ElseIf Relais(CamNr).ToLower = "poussoir" Then
                Relais1Btn.Image = My.Resources.r1_
            ElseIf Relais(CamNr).ToLower = "cornactiv" Then
                Relais1Btn.Image = My.Resources.corntimer_i
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' In "relais" mode a release toggles port one according to the PortOne flag, and this branch
    ''' leaves the image as set on mouse down. In "poussoir" and "cornactiv" modes it restores the
    ''' image and makes a single CloseOpenportOne call per click.
    ''' </summary>
    Private Sub relais1Btn_MouseUp() Handles Relais1Btn.MouseUp
        Try
            If Relais(CamNr).ToLower = "relais" Then
                If PortOne = True Then
                    CloseportOne()
                Else
                    OpenportOne()
                End If
            ElseIf Relais(CamNr).ToLower = "poussoir" Then
                Relais1Btn.Image = My.Resources.r1
                CloseOpenportOne()
            ElseIf Relais(CamNr).ToLower = "cornactiv" Then
                Relais1Btn.Image = My.Resources.corntimer
                CloseOpenportOne()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same mode selection as the first relay button, with its own images.
    ''' </summary>
    Private Sub relais2Btn_MouseDown() Handles Relais2Btn.MouseDown
        Try
            If Relais(CamNr).ToLower = "relais" Then
                Relais2Btn.Image = My.Resources.r2_
            ElseIf Relais(CamNr).ToLower = "poussoir" Then
                Relais2Btn.Image = My.Resources.r2_
            ElseIf Relais(CamNr).ToLower = "cornactiv" Then
                Relais2Btn.Image = My.Resources.cornopen_i
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the first relay's release logic on port two, using the PortTwo flag and
    ''' CloseOpenportTwo.
    ''' </summary>
    Private Sub relais2Btn_MouseUp() Handles Relais2Btn.MouseUp
        Try
            If Relais(CamNr).ToLower = "relais" Then
                If PortTwo = True Then
                    CloseportTwo()
                Else
                    OpenportTwo()
                End If
            ElseIf Relais(CamNr).ToLower = "poussoir" Then
                Relais2Btn.Image = My.Resources.r2
                CloseOpenportTwo()
            ElseIf Relais(CamNr).ToLower = "cornactiv" Then
                Relais2Btn.Image = My.Resources.cornopen
                CloseOpenportTwo()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ampouleBtn_MouseDown() Handles AmpouleBtn.MouseDown
        AmpouleBtn.Image = My.Resources.amp_
    End Sub

    ''' <summary>
    ''' With the left button, a camera whose type is "visiona" has its light toggled through relay
    ''' port one, the same way as "relais" mode. Any other type gets the controller's Light command.
    ''' With the right button, the auto-lighting menu opens, and this branch is not wrapped in Try.
    ''' Other buttons only restore the image.
    ''' </summary>
    Private Sub ampouleBtn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AmpouleBtn.MouseUp
        AmpouleBtn.Image = My.Resources.amp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Try
                If Me.Type(CamNr).ToLower = "visiona" Then
                    If PortOne = True Then
                        CloseportOne()
                    Else
                        OpenportOne()
                    End If
                Else
                    EltavikPtzr.Light(Vx(SendPtzrToCam()))
                End If
            Catch ex As Exception
            End Try
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' Refreshes the check mark from the stored "EclairageAuto" setting each time,
            ' defaulting to "True" when nothing is stored.
            EclairageAutoToolStripMenuItem.Checked = LoadReg("EclairageAuto", "True")
            ' Places the menu from the form, Controleur and button offsets. For example, a form at
            ' (100,50), Controleur at (10,20) and a 24-wide button at (30,40) give x =
            ' 100+10+30-24+6 = 122 and y = 50+20+40+58 = 168.
            LumAuto.Show(Me.Location.X + Controleur.Location.X + AmpouleBtn.Location.X - AmpouleBtn.Width + 6, Me.Location.Y + Controleur.Location.Y + AmpouleBtn.Location.Y + 58)
        End If
    End Sub

    ''' <summary>
    ''' Press only swaps the image. The Auto command is sent once on release, not as a start/halt
    ''' pair.
    ''' </summary>
    Private Sub autoBtn_MouseDown() Handles AutoBtn.MouseDown
        AutoBtn.Image = My.Resources.auto_
    End Sub

    Private Sub autoBtn_MouseUp() Handles AutoBtn.MouseUp
        AutoBtn.Image = My.Resources._auto
        Try
            EltavikPtzr.Auto(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Zoom follows the same held-button pattern as the direction buttons: ZoomPlusStart on press,
    ''' ZoomPlusHalt on release.
    ''' </summary>
    Private Sub ZplusBtn_MouseDown() Handles ZplusBtn.MouseDown
        ZplusBtn.Image = My.Resources.zplus_
        Try
            EltavikPtzr.ZoomPlusStart(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ZplusBtn_MouseUp() Handles ZplusBtn.MouseUp
        ZplusBtn.Image = My.Resources.zplus
        Try
            EltavikPtzr.ZoomPlusHalt(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ZmoinsBtn_MouseDown() Handles ZmoinsBtn.MouseDown
        ZmoinsBtn.Image = My.Resources.zmoins_
        Try
            EltavikPtzr.ZoomMoinsStart(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ZmoinsBtn_MouseUp() Handles ZmoinsBtn.MouseUp
        ZmoinsBtn.Image = My.Resources.zmoins
        Try
            EltavikPtzr.ZoomMoinsHalt(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rail buttons act on release only, each sending one command (left, right or stop) rather than
    ''' a start/halt pair.
    ''' </summary>
    Private Sub RailGaucheBtn_MouseDown() Handles RailGaucheBtn.MouseDown
        RailGaucheBtn.Image = My.Resources.railgauche_
    End Sub

    Private Sub RailGaucheBtn_MouseUp() Handles RailGaucheBtn.MouseUp
        RailGaucheBtn.Image = My.Resources.railgauche
        Try
            EltavikPtzr.RailLeft(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RailDroiteBtn_MouseDown() Handles RailDroiteBtn.MouseDown
        RailDroiteBtn.Image = My.Resources.raildroite_
    End Sub

    Private Sub RailDroiteBtn_MouseUp() Handles RailDroiteBtn.MouseUp
        RailDroiteBtn.Image = My.Resources.raildroite
        Try
            EltavikPtzr.RailRight(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RailStopBtn_MouseDown() Handles RailStopBtn.MouseDown
        RailStopBtn.Image = My.Resources.railstop_
    End Sub

    Private Sub RailStopBtn_MouseUp() Handles RailStopBtn.MouseUp
        RailStopBtn.Image = My.Resources.railstop
        Try
            EltavikPtzr.RailStop(Vx(SendPtzrToCam()))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves keyboard focus to MenuEtoile.
    ''' </summary>
    Private Sub getfocus()
        MenuEtoile.Focus()
    End Sub

    ''' <summary>
    ''' One-shot timer: it disables itself after the first tick, so the window is pulled forward
    ''' exactly once per arming. RealMaximize arms it.
    ''' </summary>
    Private Sub FocusTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Focustimer.Tick
        SetFocus(Me.Handle)
        SetForegroundWindow(Me.Handle)
        Focustimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Acts only when AxisServ.Status is above 1, toggling its FullScreen state. When entering
    ''' fullscreen, it arms Focustimer for 500 ms so the form takes focus back after the viewer
    ''' switches.
    ''' </summary>
    Private Sub RealMaximize()
        If AxisServ.Status > 1 Then
            If AxisServ.FullScreen Then
                If AxisServ.Status = 1 Then AxisServ.Visible = False
                AxisServ.FullScreen = False
            Else
                If AxisServ.Status = 1 Then AxisServ.Visible = True
                AxisServ.FullScreen = True
                Focustimer.Interval = 500
                Focustimer.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Flips the picture-in-picture viewer's fullscreen state only when that viewer is visible, but
    ''' returns focus to the form in every case.
    ''' </summary>
    Private Sub RealMaximizePiP()
        If AxisServPip.Visible = True Then
            AxisServPip.FullScreen = StateInverter(AxisServPip.FullScreen)
        End If
        Me.Focus()
    End Sub

End Class
