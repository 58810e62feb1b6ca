''' <summary>
''' Drives up to four cameras and their accessories by opening TCP connections to one server, whose
''' address is set through SetServ, and writing fixed hex frames that GetTrame turns into bytes.
''' Continuous moves and zooms each use a Start/Halt pair. Start sets a shared flag for that
''' direction and camera and launches a background thread. The thread connects and resends its frame
''' every Latency milliseconds while the flag stays True, and Halt clears the flag so the thread
''' leaves its loop and closes its socket. One-shot commands such as Light, Auto, the rail moves and
''' the camera start/stop calls open a connection, send one buffer and close it. Frames name a
''' camera with the hex id from GetCamId: FFFF for camera 1 and 0n for the others.
''' </summary>
Public Class EltavikPtzr

#Region "Declaration des variables"

    ''' <summary>
    ''' Pause in milliseconds after each send in the movement loops. It sets the resend rate at
    ''' about six frames a second (1000 / 160 ≈ 6.25). It also bounds how long a worker keeps
    ''' running after its Halt call, since the flag is only tested after a pause.
    ''' </summary>
    Private Const Latency As Integer = 160

    'Variables Chh Up
    Private Shared UpRunning1 As Boolean
    ''' <summary>
    ''' Each flag in these groups belongs to one direction and one camera. The matching Start method
    ''' writes it True, the matching Halt writes it False, and that camera's worker thread polls it
    ''' between sends. A second Start for the same direction and camera before Halt launches a
    ''' second thread watching the same flag, and one Halt then stops both.
    ''' </summary>
    Private Shared UpRunning2 As Boolean
    Private Shared UpRunning3 As Boolean
    Private Shared UpRunning4 As Boolean

    'Variables Ch Down
    Private Shared DownRunning1 As Boolean
    Private Shared DownRunning2 As Boolean
    Private Shared DownRunning3 As Boolean
    Private Shared DownRunning4 As Boolean

    'Variables Ch Left
    Private Shared LeftRunning1 As Boolean
    Private Shared LeftRunning2 As Boolean
    Private Shared LeftRunning3 As Boolean
    Private Shared LeftRunning4 As Boolean

    'Variables Ch Right
    Private Shared RightRunning1 As Boolean
    Private Shared RightRunning2 As Boolean
    Private Shared RightRunning3 As Boolean
    Private Shared RightRunning4 As Boolean

    'Variables Ch Zoom Moins
    Private Shared ZoomMoinsRunning1 As Boolean
    Private Shared ZoomMoinsRunning2 As Boolean
    Private Shared ZoomMoinsRunning3 As Boolean
    Private Shared ZoomMoinsRunning4 As Boolean

    'Variables Ch Zoom Plus
    Private Shared ZoomPlusRunning1 As Boolean
    Private Shared ZoomPlusRunning2 As Boolean
    Private Shared ZoomPlusRunning3 As Boolean
    Private Shared ZoomPlusRunning4 As Boolean

    'Variables Ch UpRight
    Private Shared UpRightRunning1 As Boolean
    Private Shared UpRightRunning2 As Boolean
    Private Shared UpRightRunning3 As Boolean
    Private Shared UpRightRunning4 As Boolean

    'Variables Ch DownRight
    Private Shared DownRightRunning1 As Boolean
    Private Shared DownRightRunning2 As Boolean
    Private Shared DownRightRunning3 As Boolean
    Private Shared DownRightRunning4 As Boolean


    'Variables Ch UpLeft
    Private Shared UpLeftRunning1 As Boolean
    Private Shared UpLeftRunning2 As Boolean
    Private Shared UpLeftRunning3 As Boolean
    Private Shared UpLeftRunning4 As Boolean


    'Variables Ch DownLeft
    Private Shared DownLeftRunning1 As Boolean
    Private Shared DownLeftRunning2 As Boolean
    Private Shared DownLeftRunning3 As Boolean
    Private Shared DownLeftRunning4 As Boolean

    ''' <summary>
    ''' Overwritten by every Start call and used only there, to configure and start the thread just
    ''' created. Threads are not joined or tracked afterwards, so stopping a move relies on the
    ''' flags alone.
    ''' </summary>
    Private Shared trd As System.Threading.Thread
    ''' <summary>
    ''' Server endpoint read by every Connect in this class. Only SetServ writes IP and Port.
    ''' </summary>
    Private Shared IP As String
    Private Shared Port As Integer

#End Region

#Region "Up"

    ''' <summary>
    ''' Sets the flag before starting the thread, so the worker's first loop test already sees True.
    ''' CamNr is expected to be 1 to 4; any other value sets no flag and creates no new thread.
    ''' </summary>
    Public Shared Sub UpStart(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : UpRunning1 = True : trd = New System.Threading.Thread(AddressOf UpCam1)
            Case 2 : UpRunning2 = True : trd = New System.Threading.Thread(AddressOf UpCam2)
            Case 3 : UpRunning3 = True : trd = New System.Threading.Thread(AddressOf UpCam3)
            Case 4 : UpRunning4 = True : trd = New System.Threading.Thread(AddressOf UpCam4)
        End Select
        ' A background thread ends with the process, so a move left running does not keep the
        ' program open.
        trd.IsBackground = True
        trd.Start()
    End Sub

    ''' <summary>
    ''' Only clears the flag and returns at once. The worker notices on its next loop test, after
    ''' the send and Latency sleep in progress, so its socket closes up to about 160 ms later.
    ''' </summary>
    Public Shared Sub UpHalt(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : UpRunning1 = False
            Case 2 : UpRunning2 = False
            Case 3 : UpRunning3 = False
            Case 4 : UpRunning4 = False
        End Select
    End Sub

    ''' <summary>
    ''' Worker for camera 1. It connects, sends the frame once before looking at the flag, then
    ''' resends it every Latency ms until UpHalt clears UpRunning1. Example: if the button is held
    ''' for 500 ms, sends go out at about 0, 160, 320 and 480 ms, and the test at 640 ms ends the
    ''' loop. The early send means a Start quickly followed by Halt still reaches the server once,
    ''' provided Connect succeeds.
    ''' </summary>
    Public Shared Sub UpCam1()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            ' Camera 1's frames carry FFFF after the leading 01 02, the same id GetCamId(1)
            ' returns. The other cameras' workers carry 02, 03 or 04 in that place, and every
            ' frame in this class ends in 04 03.
            Dim Trame As Byte() = GetTrame("0102FFFF470403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While UpRunning1
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
            ' A server that can't be reached, or that drops the connection, ends this move's thread
            ' and not the program.
        Finally
            ' Finally runs on normal exit and after any caught error, so each worker closes its
            ' own connection.
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as UpCam1, polling UpRunning2. Its frame differs only in the camera id field,
    ''' 02 instead of FFFF, which makes it 6 bytes against 7.
    ''' </summary>
    Public Shared Sub UpCam2()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010202470403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While UpRunning2
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 3 variant of UpCam1, polling UpRunning3 and using id 03.
    ''' </summary>
    Public Shared Sub UpCam3()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010203470403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While UpRunning3
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 4 variant of UpCam1, polling UpRunning4 and using id 04.
    ''' </summary>
    Public Shared Sub UpCam4()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010204470403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While UpRunning4
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

#End Region

#Region "Down"

    ''' <summary>
    ''' Same pattern as UpStart: it sets the DownRunning flag for the camera and launches the
    ''' matching DownCam worker in the background.
    ''' </summary>
    Public Shared Sub DownStart(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : DownRunning1 = True : trd = New System.Threading.Thread(AddressOf DownCam1)
            Case 2 : DownRunning2 = True : trd = New System.Threading.Thread(AddressOf DownCam2)
            Case 3 : DownRunning3 = True : trd = New System.Threading.Thread(AddressOf DownCam3)
            Case 4 : DownRunning4 = True : trd = New System.Threading.Thread(AddressOf DownCam4)
        End Select
        trd.IsBackground = True
        trd.Start()
    End Sub

    ''' <summary>
    ''' Clears the flag only. The running DownCam worker exits after its current pause.
    ''' </summary>
    Public Shared Sub DownHalt(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : DownRunning1 = False
            Case 2 : DownRunning2 = False
            Case 3 : DownRunning3 = False
            Case 4 : DownRunning4 = False
        End Select
    End Sub

    ''' <summary>
    ''' Same send-then-poll loop as UpCam1, polling DownRunning1. Only the command pair differs: 4A
    ''' here, where the Up frames have 47.
    ''' </summary>
    Public Shared Sub DownCam1()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102FFFF4A0403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While DownRunning1
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 2 variant of DownCam1, with id 02 and flag DownRunning2.
    ''' </summary>
    Public Shared Sub DownCam2()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102024A0403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While DownRunning2
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 3 variant of DownCam1, with id 03 and flag DownRunning3.
    ''' </summary>
    Public Shared Sub DownCam3()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102034A0403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While DownRunning3
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 4 variant of DownCam1, with id 04 and flag DownRunning4.
    ''' </summary>
    Public Shared Sub DownCam4()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102044A0403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While DownRunning4
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

#End Region

#Region "Left"

    ''' <summary>
    ''' Sets the LeftRunning flag for CamNr before starting the LeftCam worker for that camera, as
    ''' UpStart does.
    ''' </summary>
    Public Shared Sub LeftStart(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : LeftRunning1 = True : trd = New System.Threading.Thread(AddressOf LeftCam1)
            Case 2 : LeftRunning2 = True : trd = New System.Threading.Thread(AddressOf LeftCam2)
            Case 3 : LeftRunning3 = True : trd = New System.Threading.Thread(AddressOf LeftCam3)
            Case 4 : LeftRunning4 = True : trd = New System.Threading.Thread(AddressOf LeftCam4)
        End Select
        trd.IsBackground = True
        trd.Start()
    End Sub

    ''' <summary>
    ''' Clears the flag only. The LeftCam worker finishes its pause, sees False and closes its
    ''' socket.
    ''' </summary>
    Public Shared Sub LeftHalt(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : LeftRunning1 = False
            Case 2 : LeftRunning2 = False
            Case 3 : LeftRunning3 = False
            Case 4 : LeftRunning4 = False
        End Select
    End Sub

    ''' <summary>
    ''' Same send-then-poll loop as UpCam1 with command pair 48, polling LeftRunning1. UpLeftCam1
    ''' and DownLeftCam1 send this same frame first.
    ''' </summary>
    Public Shared Sub LeftCam1()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102FFFF480403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While LeftRunning1
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 2 variant of LeftCam1 (id 02, flag LeftRunning2).
    ''' </summary>
    Public Shared Sub LeftCam2()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010202480403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While LeftRunning2
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 3 variant of LeftCam1 (id 03, flag LeftRunning3).
    ''' </summary>
    Public Shared Sub LeftCam3()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010203480403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While LeftRunning3
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 4 variant of LeftCam1 (id 04, flag LeftRunning4).
    ''' </summary>
    Public Shared Sub LeftCam4()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010204480403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While LeftRunning4
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

#End Region

#Region "Right"

    ''' <summary>
    ''' Sets the RightRunning flag for CamNr, then starts the RightCam worker for that camera in the
    ''' background.
    ''' </summary>
    Public Shared Sub RightStart(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : RightRunning1 = True : trd = New System.Threading.Thread(AddressOf RightCam1)
            Case 2 : RightRunning2 = True : trd = New System.Threading.Thread(AddressOf RightCam2)
            Case 3 : RightRunning3 = True : trd = New System.Threading.Thread(AddressOf RightCam3)
            Case 4 : RightRunning4 = True : trd = New System.Threading.Thread(AddressOf RightCam4)
        End Select
        trd.IsBackground = True
        trd.Start()
    End Sub

    ''' <summary>
    ''' Clears the flag. The RightCam worker stops after at most one more pause.
    ''' </summary>
    Public Shared Sub RightHalt(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : RightRunning1 = False
            Case 2 : RightRunning2 = False
            Case 3 : RightRunning3 = False
            Case 4 : RightRunning4 = False
        End Select
    End Sub

    ''' <summary>
    ''' Same send-then-poll loop as UpCam1 with command pair 49, polling RightRunning1. UpRightCam1
    ''' and DownRightCam1 send this frame as their first.
    ''' </summary>
    Public Shared Sub RightCam1()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102FFFF490403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While RightRunning1
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 2 variant of RightCam1 (id 02, flag RightRunning2).
    ''' </summary>
    Public Shared Sub RightCam2()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010202490403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While RightRunning2
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 3 variant of RightCam1 (id 03, flag RightRunning3).
    ''' </summary>
    Public Shared Sub RightCam3()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010203490403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While RightRunning3
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 4 variant of RightCam1 (id 04, flag RightRunning4).
    ''' </summary>
    Public Shared Sub RightCam4()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010204490403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            While RightRunning4
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

#End Region

#Region "UpRight"

    ''' <summary>
    ''' Sets the UpRightRunning flag for CamNr and starts the matching diagonal worker, as the
    ''' straight moves do.
    ''' </summary>
    Public Shared Sub UpRightStart(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : UpRightRunning1 = True : trd = New System.Threading.Thread(AddressOf UpRightCam1)
            Case 2 : UpRightRunning2 = True : trd = New System.Threading.Thread(AddressOf UpRightCam2)
            Case 3 : UpRightRunning3 = True : trd = New System.Threading.Thread(AddressOf UpRightCam3)
            Case 4 : UpRightRunning4 = True : trd = New System.Threading.Thread(AddressOf UpRightCam4)
        End Select
        trd.IsBackground = True
        trd.Start()
    End Sub

    ''' <summary>
    ''' Clears the flag only. The UpRightCam worker exits after its current pause.
    ''' </summary>
    Public Shared Sub UpRightHalt(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : UpRightRunning1 = False
            Case 2 : UpRightRunning2 = False
            Case 3 : UpRightRunning3 = False
            Case 4 : UpRightRunning4 = False
        End Select
    End Sub

    ''' <summary>
    ''' Diagonal worker for camera 1. It sends two frames back to back with no pause between them:
    ''' first the one RightCam1 repeats, then the one UpCam1 repeats. Only the second frame is
    ''' resent in the loop, so after the opening pair this thread sends exactly what UpCam1 sends.
    ''' </summary>
    Public Shared Sub UpRightCam1()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102FFFF490403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            ' Reassigning Trame here is what makes the loop below resend this second frame only.
            Trame = GetTrame("0102FFFF470403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            ' One pause covers both opening sends. The straight moves pause after their single
            ' first frame.
            Threading.Thread.Sleep(Latency)
            While UpRightRunning1
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 2 variant of UpRightCam1: RightCam2's frame, then UpCam2's frame, which is repeated
    ''' while UpRightRunning2 is True.
    ''' </summary>
    Public Shared Sub UpRightCam2()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010202490403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("010202470403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While UpRightRunning2
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 3 variant of UpRightCam1, with id 03 in both frames and flag UpRightRunning3.
    ''' </summary>
    Public Shared Sub UpRightCam3()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010203490403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("010203470403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While UpRightRunning3
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 4 variant of UpRightCam1, with id 04 in both frames and flag UpRightRunning4.
    ''' </summary>
    Public Shared Sub UpRightCam4()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010204490403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("010204470403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While UpRightRunning4
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

#End Region

#Region "DownRight"

    ''' <summary>
    ''' Sets the DownRightRunning flag for CamNr and starts the DownRightCam worker for that camera.
    ''' </summary>
    Public Shared Sub DownRightStart(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : DownRightRunning1 = True : trd = New System.Threading.Thread(AddressOf DownRightCam1)
            Case 2 : DownRightRunning2 = True : trd = New System.Threading.Thread(AddressOf DownRightCam2)
            Case 3 : DownRightRunning3 = True : trd = New System.Threading.Thread(AddressOf DownRightCam3)
            Case 4 : DownRightRunning4 = True : trd = New System.Threading.Thread(AddressOf DownRightCam4)
        End Select
        trd.IsBackground = True
        trd.Start()
    End Sub

    ''' <summary>
    ''' Clears the flag. The DownRightCam worker leaves its loop after its current pause.
    ''' </summary>
    Public Shared Sub DownRightHalt(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : DownRightRunning1 = False
            Case 2 : DownRightRunning2 = False
            Case 3 : DownRightRunning3 = False
            Case 4 : DownRightRunning4 = False
        End Select
    End Sub

    ''' <summary>
    ''' Opens with RightCam1's frame, then DownCam1's frame, with no pause between them. The second
    ''' frame alone is resent every Latency ms while DownRightRunning1 stays True.
    ''' </summary>
    Public Shared Sub DownRightCam1()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102FFFF490403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("0102FFFF4A0403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While DownRightRunning1
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 2 variant of DownRightCam1 (id 02, flag DownRightRunning2).
    ''' </summary>
    Public Shared Sub DownRightCam2()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010202490403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("0102024A0403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While DownRightRunning2
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 3 variant of DownRightCam1 (id 03, flag DownRightRunning3).
    ''' </summary>
    Public Shared Sub DownRightCam3()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010203490403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("0102034A0403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While DownRightRunning3
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 4 variant of DownRightCam1 (id 04, flag DownRightRunning4).
    ''' </summary>
    Public Shared Sub DownRightCam4()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010204490403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("0102044A0403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)

            Threading.Thread.Sleep(Latency)
            While DownRightRunning4
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

#End Region

#Region "UpLeft"

    ''' <summary>
    ''' Sets the UpLeftRunning flag for CamNr before starting the UpLeftCam worker in the
    ''' background.
    ''' </summary>
    Public Shared Sub UpLeftStart(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : UpLeftRunning1 = True : trd = New System.Threading.Thread(AddressOf UpLeftCam1)
            Case 2 : UpLeftRunning2 = True : trd = New System.Threading.Thread(AddressOf UpLeftCam2)
            Case 3 : UpLeftRunning3 = True : trd = New System.Threading.Thread(AddressOf UpLeftCam3)
            Case 4 : UpLeftRunning4 = True : trd = New System.Threading.Thread(AddressOf UpLeftCam4)
        End Select
        trd.IsBackground = True
        trd.Start()
    End Sub

    ''' <summary>
    ''' Clears the flag only. The UpLeftCam worker closes its socket after its current pause.
    ''' </summary>
    Public Shared Sub UpLeftHalt(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : UpLeftRunning1 = False
            Case 2 : UpLeftRunning2 = False
            Case 3 : UpLeftRunning3 = False
            Case 4 : UpLeftRunning4 = False
        End Select
    End Sub

    ''' <summary>
    ''' Opens with LeftCam1's frame, then UpCam1's frame, with no pause between them. The second
    ''' frame alone is resent every Latency ms while UpLeftRunning1 stays True.
    ''' </summary>
    Public Shared Sub UpLeftCam1()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102FFFF480403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("0102FFFF470403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While UpLeftRunning1
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 2 variant of UpLeftCam1 (id 02, flag UpLeftRunning2).
    ''' </summary>
    Public Shared Sub UpLeftCam2()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010202480403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("010202470403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While UpLeftRunning2
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 3 variant of UpLeftCam1 (id 03, flag UpLeftRunning3).
    ''' </summary>
    Public Shared Sub UpLeftCam3()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010203480403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("010203470403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While UpLeftRunning3
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 4 variant of UpLeftCam1 (id 04, flag UpLeftRunning4).
    ''' </summary>
    Public Shared Sub UpLeftCam4()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010204480403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("010204470403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While UpLeftRunning4
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

#End Region

#Region "DownLeft"

    ''' <summary>
    ''' Sets the DownLeftRunning flag for CamNr and starts the DownLeftCam worker for that camera.
    ''' </summary>
    Public Shared Sub DownLeftStart(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : DownLeftRunning1 = True : trd = New System.Threading.Thread(AddressOf DownLeftCam1)
            Case 2 : DownLeftRunning2 = True : trd = New System.Threading.Thread(AddressOf DownLeftCam2)
            Case 3 : DownLeftRunning3 = True : trd = New System.Threading.Thread(AddressOf DownLeftCam3)
            Case 4 : DownLeftRunning4 = True : trd = New System.Threading.Thread(AddressOf DownLeftCam4)
        End Select
        trd.IsBackground = True
        trd.Start()
    End Sub

    ''' <summary>
    ''' Clears the flag. The DownLeftCam worker exits after at most one more pause.
    ''' </summary>
    Public Shared Sub DownLeftHalt(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : DownLeftRunning1 = False
            Case 2 : DownLeftRunning2 = False
            Case 3 : DownLeftRunning3 = False
            Case 4 : DownLeftRunning4 = False
        End Select
    End Sub

    ''' <summary>
    ''' Opens with LeftCam1's frame, then DownCam1's frame, with no pause between them. The second
    ''' frame alone is resent every Latency ms while DownLeftRunning1 stays True.
    ''' </summary>
    Public Shared Sub DownLeftCam1()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102FFFF480403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("0102FFFF4A0403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While DownLeftRunning1
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 2 variant of DownLeftCam1 (id 02, flag DownLeftRunning2).
    ''' </summary>
    Public Shared Sub DownLeftCam2()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010202480403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("0102024A0403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While DownLeftRunning2
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 3 variant of DownLeftCam1 (id 03, flag DownLeftRunning3).
    ''' </summary>
    Public Shared Sub DownLeftCam3()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010203480403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("0102034A0403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While DownLeftRunning3
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 4 variant of DownLeftCam1 (id 04, flag DownLeftRunning4).
    ''' </summary>
    Public Shared Sub DownLeftCam4()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("010204480403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Trame = GetTrame("0102044A0403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            Threading.Thread.Sleep(Latency)
            While DownLeftRunning4
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

#End Region

#Region "Zoom"

    ''' <summary>
    ''' Sets the ZoomPlusRunning flag for CamNr, then starts the ZoomPlusCam worker for that camera.
    ''' </summary>
    Public Shared Sub ZoomPlusStart(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : ZoomPlusRunning1 = True : trd = New System.Threading.Thread(AddressOf ZoomPlusCam1)
            Case 2 : ZoomPlusRunning2 = True : trd = New System.Threading.Thread(AddressOf ZoomPlusCam2)
            Case 3 : ZoomPlusRunning3 = True : trd = New System.Threading.Thread(AddressOf ZoomPlusCam3)
            Case 4 : ZoomPlusRunning4 = True : trd = New System.Threading.Thread(AddressOf ZoomPlusCam4)
        End Select
        trd.IsBackground = True
        trd.Start()
    End Sub

    ''' <summary>
    ''' Clears the flag. The ZoomPlusCam worker stops after its current pause.
    ''' </summary>
    Public Shared Sub ZoomPlusHalt(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : ZoomPlusRunning1 = False
            Case 2 : ZoomPlusRunning2 = False
            Case 3 : ZoomPlusRunning3 = False
            Case 4 : ZoomPlusRunning4 = False
        End Select
    End Sub

    ''' <summary>
    ''' Unlike the pan and tilt workers, this worker sends nothing before its first flag test. If
    ''' ZoomPlusHalt runs before the thread has connected and reached the loop, no frame goes out at
    ''' all. Otherwise frames with command pair 4C go out right after connecting and then every
    ''' Latency ms.
    ''' </summary>
    Public Shared Sub ZoomPlusCam1()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102FFFF4C0403")
            While ZoomPlusRunning1
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 2 variant of ZoomPlusCam1 (id 02, flag ZoomPlusRunning2).
    ''' </summary>
    Public Shared Sub ZoomPlusCam2()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102024C0403")
            While ZoomPlusRunning2
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 3 variant of ZoomPlusCam1 (id 03, flag ZoomPlusRunning3).
    ''' </summary>
    Public Shared Sub ZoomPlusCam3()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102034C0403")
            While ZoomPlusRunning3
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 4 variant of ZoomPlusCam1 (id 04, flag ZoomPlusRunning4).
    ''' </summary>
    Public Shared Sub ZoomPlusCam4()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102044C0403")
            While ZoomPlusRunning4
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets the ZoomMoinsRunning flag for CamNr and starts the ZoomMoinsCam worker for that camera.
    ''' </summary>
    Public Shared Sub ZoomMoinsStart(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : ZoomMoinsRunning1 = True : trd = New System.Threading.Thread(AddressOf ZoomMoinsCam1)
            Case 2 : ZoomMoinsRunning2 = True : trd = New System.Threading.Thread(AddressOf ZoomMoinsCam2)
            Case 3 : ZoomMoinsRunning3 = True : trd = New System.Threading.Thread(AddressOf ZoomMoinsCam3)
            Case 4 : ZoomMoinsRunning4 = True : trd = New System.Threading.Thread(AddressOf ZoomMoinsCam4)
        End Select
        trd.IsBackground = True
        trd.Start()
    End Sub

    ''' <summary>
    ''' Clears the flag. The ZoomMoinsCam worker exits after its current pause.
    ''' </summary>
    Public Shared Sub ZoomMoinsHalt(ByVal CamNr As Byte)
        Select Case CamNr
            Case 1 : ZoomMoinsRunning1 = False
            Case 2 : ZoomMoinsRunning2 = False
            Case 3 : ZoomMoinsRunning3 = False
            Case 4 : ZoomMoinsRunning4 = False
        End Select
    End Sub

    ''' <summary>
    ''' Same flag-first loop as ZoomPlusCam1 with command pair 4B, polling ZoomMoinsRunning1. A very
    ''' short press can therefore send nothing.
    ''' </summary>
    Public Shared Sub ZoomMoinsCam1()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102FFFF4B0403")
            While ZoomMoinsRunning1
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 2 variant of ZoomMoinsCam1 (id 02, flag ZoomMoinsRunning2).
    ''' </summary>
    Public Shared Sub ZoomMoinsCam2()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102024B0403")
            While ZoomMoinsRunning2
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 3 variant of ZoomMoinsCam1 (id 03, flag ZoomMoinsRunning3).
    ''' </summary>
    Public Shared Sub ZoomMoinsCam3()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102034B0403")
            While ZoomMoinsRunning3
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Camera 4 variant of ZoomMoinsCam1 (id 04, flag ZoomMoinsRunning4).
    ''' </summary>
    Public Shared Sub ZoomMoinsCam4()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102044B0403")
            While ZoomMoinsRunning4
                mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial) : Threading.Thread.Sleep(Latency)
            End While
        Catch ex As Exception
        Finally
            mySocket.Close()
        End Try
    End Sub

#End Region

#Region "others"

    ''' <summary>
    ''' One-shot command that opens a fresh connection, sends a single frame and closes it. Any
    ''' failure in creating, connecting or sending is caught and dropped, so the caller gets no sign
    ''' of whether the frame went out.
    ''' </summary>
    Public Shared Sub Light(ByVal Nr As Integer)
        Try
            Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp) : mySocket.Connect(IP, Port)
            ' Example: Nr = 3 gives 0102 03 4E0403, which is six bytes. Nr = 1 gives the
            ' seven-byte 0102FFFF4E0403.
            Dim Trame As Byte() = GetTrame("0102" + GetCamId(Nr) + "4E0403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            mySocket.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike Light, this lets a failed Connect or Send go back to the caller, once the socket is
    ''' closed. RailLeft, RailRight, RailStop, ChfOn and ChfOff behave the same way.
    ''' </summary>
    Public Shared Sub Auto(ByVal Nr As Integer)
        ' The socket is created outside the Try so the Finally can close it even when Connect
        ' throws.
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            ' Built like Light's frame with command pair 4D. For example, Nr = 2 gives
            ' 0102024D0403.
            Dim Trame As Byte() = GetTrame("0102" + GetCamId(Nr) + "4D0403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same one-shot, close-in-Finally shape as Auto with command pair 44. Nr picks the id through
    ''' GetCamId, so Nr = 1 gives 0102FFFF440403.
    ''' </summary>
    Public Shared Sub RailLeft(ByVal Nr As Integer)
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102" + GetCamId(Nr) + "440403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same shape as RailLeft with command pair 42. Failures still reach the caller after the
    ''' socket is closed.
    ''' </summary>
    Public Shared Sub RailRight(ByVal Nr As Integer)
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102" + GetCamId(Nr) + "420403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same shape as RailLeft with command pair 45. For example, Nr = 4 gives 010204450403.
    ''' </summary>
    Public Shared Sub RailStop(ByVal Nr As Integer)
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102" + GetCamId(Nr) + "450403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Here the camera id follows 0102F0 rather than 0102. Nr = 4 gives 0102F0040403 (six bytes),
    ''' and Nr = 1 gives 0102F0FFFF0403 (seven bytes).
    ''' </summary>
    Public Shared Sub ChfOn(ByVal Nr As Integer)
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102F0" + GetCamId(Nr) + "0403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Takes no camera number. CamStop and CamStopAll append this same fixed frame after their stop
    ''' frames.
    ''' </summary>
    Public Shared Sub ChfOff()
        Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Try
            mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102F0430403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
        Finally
            mySocket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends two frames in one buffer: the camera's frame with command pair 43, then ChfOff's fixed
    ''' frame. Example for Nr = 3: 010203430403 followed by 0102F0430403, 12 bytes in one Send.
    ''' Errors are dropped as in Light.
    ''' </summary>
    Public Shared Sub CamStop(ByVal Nr As Integer)
        Try
            Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp) : mySocket.Connect(IP, Port)
            ' The split between the two literals falls inside the second frame. 43 04 03 ends the
            ' first frame, and 01 begins the second, which 02F0430403 completes.
            Dim Trame As Byte() = GetTrame("0102" + GetCamId(Nr) + "43040301" + "02F0430403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            mySocket.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends five frames in one buffer: the 43 frame for each id FFFF, 02, 03 and 04, then ChfOff's
    ''' frame. That makes 62 hex digits, or 31 bytes. There is no Try here, so a connection or send
    ''' failure reaches the caller.
    ''' </summary>
    Public Shared Sub CamStopAll()
            Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp) : mySocket.Connect(IP, Port)
            Dim Trame As Byte() = GetTrame("0102FFFF4304030102024304030102034304030102044304030102F0430403") : mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            mySocket.Close()
    End Sub

    ''' <summary>
    ''' Sends the camera's 41 frame followed by a second frame, 0102F0 0n 0403, in one buffer.
    ''' Errors are dropped as in Light.
    ''' </summary>
    Public Shared Sub CamStart(ByVal Nr As Integer)
        Try
            Dim mySocket As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp) : mySocket.Connect(IP, Port)
            ' The second part builds its id from "0" plus Nr rather than from GetCamId, so for Nr
            ' = 1 it carries 01 while the first part carries FFFF. Example for Nr = 2:
            ' 010202410403 then 0102F0020403, 12 bytes, and this second frame equals ChfOn(2)'s. A
            ' single-digit Nr keeps the string an even number of hex digits.
            Dim Trame As Byte() = GetTrame("0102" + GetCamId(Nr) + "4104030102F00" + CType(Nr, String) + "0403")
            mySocket.Send(Trame, 0, Trame.Length, Net.Sockets.SocketFlags.Partial)
            mySocket.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Maps a camera number to the hex id text used in frames. 1 gives FFFF, two bytes. Any other
    ''' value gives "0" followed by its decimal digits, so 2 to 9 yield one byte such as 05, and 0
    ''' yields 00. Only single-digit values keep the frame's hex length even.
    ''' </summary>
    Public Shared Function GetCamId(ByVal Id As Integer) As String
        If Id = 1 Then Return "FFFF" Else Return "0" + CType(Id, String)
    End Function

    ''' <summary>
    ''' Must run before any command, since every Connect reads IP and Port. A later call affects
    ''' only connections opened after it. Movement threads already running keep the socket they
    ''' connected with.
    ''' </summary>
    Public Shared Sub SetServ(ByVal Adress As String, ByVal TcpPort As Integer)
        IP = Adress
        Port = TcpPort
    End Sub

    ''' <summary>
    ''' Converts a string of hex digit pairs into bytes, two characters per byte. Example: "0AFF"
    ''' has length 4, so the array's upper bound is 1; i = 0 stores 10 at index 0 and i = 2 stores
    ''' 255 at index 1. An empty string gives upper bound -1, an empty array and no loop passes.
    ''' </summary>
    Public Shared Function GetTrame(ByVal Trame As String) As Byte()
        ' Visual Basic array declarations take the upper index, not the length, hence Length / 2 -
        ' 1. An even-length input is expected.
        Dim RetVal(CInt(Trame.Length / 2 - 1)) As Byte
        For i As Integer = 0 To Trame.Length - 1 Step 2
            ' i / 2 is floating division but exact for even i, so CInt yields 0, 1, 2 and so on.
            ' Convert.ToByte with base 16 accepts upper or lower case digits and throws
            ' FormatException on any other character.
            RetVal(CInt(i / 2)) = System.Convert.ToByte(Trame.Substring(i, 2), 16)
        Next
        Return RetVal
    End Function

#End Region

End Class
