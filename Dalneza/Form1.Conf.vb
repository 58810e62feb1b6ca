' Handles configuration and form behaviour for a camera viewer. It reads and writes INI-style
' files through the Windows profile API, moves focus off the trackbars after a delay, and checks
' whether the UxSms service is running. LoadConf stops the background checker and clears the old
' tiles. It then checks a licence entry against the login, fills the per-camera arrays from
' numbered sections and builds one clickable tile per camera. It restarts the checker only once
' the previous run has fully ended.
Imports System.Text
Imports System
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub Form1_Activated() Handles Me.Activated
        findconf.Hide()
    End Sub

#Region "Fonctions Globales"

    ''' <summary>
    ''' Entering any of the three trackbars starts a 500 ms one-shot timer whose tick moves focus to
    ''' HautBtn.
    ''' </summary>
    Public Sub trackbarselected() Handles VolumeTrackBar.Enter, VolumeMicTrackBar.Enter, DebitVideoTrackBar.Enter
        ReGetFocusTimer.Interval = 500
        ReGetFocusTimer.Enabled = 1
    End Sub

    Public Sub GiveFocusToForm() Handles ReGetFocusTimer.Tick
        ' The timer is disabled first, so each trackbar entry causes a single focus move.
        ReGetFocusTimer.Enabled = 0
        HautBtn.Focus()
    End Sub

    ''' <summary>
    ''' Returns True only when a service named UxSms is found in the Running state; otherwise the
    ''' function's default False is returned.
    ''' </summary>
    Public Function CheckAeroRunning() As Boolean
        Dim MyService() As ServiceProcess.ServiceController, ph As Integer
        MyService = ServiceProcess.ServiceController.GetServices()
        For ph = 0 To MyService.Length - 1
            If MyService(ph).ServiceName = "UxSms" Then
                If MyService(ph).Status = ServiceProcess.ServiceControllerStatus.Running Then
                    CheckAeroRunning = True
                    Exit For
                End If
            End If
        Next
    End Function

#Region "Lecteur de configuration"


    Public Function ReadConf(ByVal Entete As String, ByVal Variable As String, ByVal File As String) As String

        Dim RetVal As StringBuilder, defaut As String
        ' The profile API returns this default when the section or key is missing, and LoadConf
        ' treats "nothing" as the end of the camera list.
        defaut = "nothing"
        RetVal = New StringBuilder(32768)

        ' Values longer than the 32768-character buffer come back truncated.
        GetPrivateProfileString(Entete, Variable, defaut, RetVal, 32768, File)
        Return RetVal.ToString()

    End Function

#End Region

#Region "Ecriture d'une Conf"

    Public Function WriteConf(ByVal Section As String, ByVal Cle As String, ByVal Valeur As String, ByVal File As String) As Boolean
        Dim result As Long
        result = WritePrivateProfileString(Section, Cle, Valeur, File)
        ' WritePrivateProfileString returns nonzero on success.
        WriteConf = (result <> 0)
    End Function

#End Region

#Region "Lecture de la conf d'une installation"

    Public Sub LoadConf(ByVal file As String)
        ' CancelAsync only requests a stop, so the wait loop further down is needed before the
        ' worker restarts.
        BackCamChecker.CancelAsync()
        ' ToList copies the list first, because disposing a tile removes it from the Controls
        ' collection being walked.
        For Each oldTile As Control In CamContainer.Controls.Cast(Of Control)().ToList()
            oldTile.Dispose()
        Next


        Dim FileName As String, a As Integer


        FileName = Application.StartupPath & "\Confs\" & file & ".in5"

        'Si le nom d'utilisateur se retrouve dans la conf
        If Crypto.Decrypt(ReadConf("LICENCES", "Dalneza", FileName)) = Crypto.Decrypt(ReadConf("GENERAL", "Login", FileName)) & "Dalneza" Then
            'Recuperation de la conf sur le PC Client
            a = 1
            ' Sections are named 1, 2, 3 and so on, and reading stops at the first section without
            ' a Nom or at 128, so at most 127 cameras load.
            Do Until a = 128 Or ReadConf(a.ToString, "Nom", FileName) = "nothing"
                Nom(a) = ReadConf(a.ToString, "Nom", FileName)
                Login = Crypto.Decrypt(ReadConf("GENERAL", "Login", FileName))
                Pass = Crypto.Decrypt(ReadConf("GENERAL", "Pass", FileName))
                ' Hyphens are stripped and the text is uppercased, then the first 12 characters
                ' are kept; Substring throws if fewer than 12 remain.
                MacAdress(a) = Crypto.Decrypt(ReadConf(a.ToString, "Mac", FileName)).Replace("-", "").ToUpper.Substring(0, 12)
                Ip(a) = ReadConf(a.ToString, "Ip", FileName)
                Dns(a) = ReadConf(a.ToString, "Dns", FileName)
                SerialPort(a) = ReadConf(a.ToString, "SerialPort", FileName)
                WebPort(a) = ReadConf(a.ToString, "WebPort", FileName)
                RtpPort(a) = ReadConf(a.ToString, "RtpPort", FileName)
                Vx(a) = ReadConf(a.ToString, "Vx", FileName)
                Relais(a) = ReadConf(a.ToString, "Relais", FileName)
                Type(a) = ReadConf(a.ToString, "Type", FileName)    '0 pour101PTV-IN ; 1 pour 201 W|WSVU  3 Stadium| 4 stadium_PTZ_in


                Try
                    ' A missing key yields "nothing", which makes CInt throw, so the camera falls
                    ' back to its own index.
                    SoundFromNr(a) = CInt(ReadConf(a.ToString, "SoundFromNr", FileName))
                Catch ex As Exception
                    SoundFromNr(a) = a
                End Try

                Dim CamPic As New PictureBox
                CamPic.Name = a.ToString
                CamPic.BackColor = Color.Transparent
                CamPic.Size = New Size(73, 60)
                ' Tiles sit side by side, 73 px apart: camera 1 at x=0 and camera 3 at x=146.
                CamPic.Location = New Point((73 * a) - 73, 0)
                CamPic.Margin = New Padding(0)

                CamContainer.Controls.Add(CamPic)
                AddHandler CamPic.MouseDown, AddressOf CamMd
                AddHandler CamPic.MouseUp, AddressOf CamMu
                AddHandler CamPic.MouseHover, AddressOf CamMouseHover


                CamPic.BackgroundImage = BuildCamPic(Type(a), Nom(a), a.ToString, False, False, False)


                a += 1
            Loop
            ' Here a is one past the last camera: 2 means one camera, and 3 means two, giving
            ' width 146 and a 36 px offset. With no camera a stays 1 and the width is 0.
            If a = 2 Then
                CamContainer.Width = 73
                CamContainer.Location = New Point(73, 0)
            ElseIf a = 3 Then
                CamContainer.Width = (a - 1) * 73
                CamContainer.Location = New Point(36, 0)
            Else
                CamContainer.Width = (a - 1) * 73
                CamContainer.Location = New Point(0, 0)
            End If

            ' RunWorkerAsync throws while the worker is busy, so this loop polls every 50 ms and
            ' pumps UI messages until the cancelled run ends.
            While BackCamChecker.IsBusy
                Threading.Thread.Sleep(50)
                Application.DoEvents()
            End While

            BackCamChecker.RunWorkerAsync()


        Else

            ' When the licence check fails, the old tiles are already gone and the cancelled
            ' checker is not restarted.
            MsgBox("Aucune Licence pour Dalneza dans cet identifiant.")

        End If


    End Sub

#End Region
#End Region

End Class
