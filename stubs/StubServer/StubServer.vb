' STAND-IN for the servers and devices the two programs talk to, none of which can be had here:
' - the update server (support.eltavik.example/upd/dalneza...) and any other web host the programs
'   name: the file <folder>/<host>/<path>, or for a path that names a folder, the file "index" in it;
' - the conf server (confs.example/get/?log=L&pas=P): the identifiant file <folder>/accounts/L.in5
'   when P is the text of <folder>/accounts/L.pass, an empty body otherwise;
' - the cameras of the confs given with --cameras (their Dns and Ip point at 127.0.0.1): on each
'   command port (SerialPort) every frame received is written, as hex with its time, one line a
'   frame, to <folder>/port-<SerialPort>.log; each web port (WebPort) answers the I/O requests
'   /axis-cgi/io/port.cgi (action=N:/ sets output N active, N:\ inactive, N:/ms\ pulses it,
'   checkoutput=N answers outputN=active or outputN=inactive), logged to <folder>/port-<WebPort>.log,
'   and 200 to any other path.
' It listens on 127.0.0.1 only. The programs reach the web hosts through http_proxy pointing at it.
'
' Usage: mono StubServer.exe <proxy port> <folder> [--cameras conf.in5 ...]

Public Module StubServer

    Private Folder As String
    Private ReadOnly CameraPorts As New HashSet(Of Integer)
    Private ReadOnly Outputs As New Dictionary(Of String, Boolean)

    Public Sub Main(ByVal args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: StubServer <proxy port> <folder> [--cameras conf.in5 ...]")
            Environment.Exit(2)
        End If
        Dim confs As New List(Of String)
        For i As Integer = 3 To args.Length - 1
            confs.Add(args(i))
        Next
        Start(CInt(args(0)), args(1), confs.ToArray())
        Console.WriteLine("Stand-in listening on 127.0.0.1:" & args(0) & ", serving " & Path.GetFullPath(args(1)))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Starts every listener on background threads and returns.
    ''' </summary>
    Public Sub Start(ByVal proxyPort As Integer, ByVal dataFolder As String, ByVal cameraConfs As String())
        Folder = dataFolder
        Listen(proxyPort, AddressOf ServeHttp)
        For Each conf As String In cameraConfs
            Dim webPort As Integer = 0
            For Each line As String In File.ReadAllLines(conf)
                Dim pair As String() = line.Split("="c)
                If pair.Length = 2 AndAlso pair(0).Trim().ToLower() = "webport" Then
                    webPort = CInt(pair(1))
                    If CameraPorts.Add(webPort) Then Listen(webPort, AddressOf ServeHttp)
                ElseIf pair.Length = 2 AndAlso pair(0).Trim().ToLower() = "serialport" Then
                    Listen(CInt(pair(1)), AddressOf RecordFrames)
                End If
            Next
        Next
    End Sub

    Private Sub Listen(ByVal port As Integer, ByVal serve As Action(Of TcpClient, Integer))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim accept As New Threading.Thread(
            Sub()
                Do
                    Dim client As TcpClient = listener.AcceptTcpClient()
                    Dim worker As New Threading.Thread(Sub() serve(client, port))
                    worker.IsBackground = True
                    worker.Start()
                Loop
            End Sub)
        accept.IsBackground = True
        accept.Start()
    End Sub

    Private Sub Log(ByVal port As Integer, ByVal text As String)
        SyncLock Outputs
            Dim line As Byte() = Encoding.ASCII.GetBytes(Date.Now.ToString("HH:mm:ss.fff") & " " & text & vbLf)
            Using log As New FileStream(Path.Combine(Folder, "port-" & port & ".log"), FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                log.Write(line, 0, line.Length)
            End Using
        End SyncLock
    End Sub

    ''' <summary>
    ''' A camera's command port: frames run from 01 02 to 04 03.
    ''' </summary>
    Private Sub RecordFrames(ByVal client As TcpClient, ByVal port As Integer)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim frame As New StringBuilder
            Dim previous As Integer = -1
            Do
                Dim b As Integer = stream.ReadByte()
                If b < 0 Then Exit Do
                frame.Append(b.ToString("X2"))
                If previous = 4 AndAlso b = 3 Then
                    Log(port, frame.ToString())
                    frame.Clear()
                    b = -1
                End If
                previous = b
            Loop
            If frame.Length > 0 Then Log(port, frame.ToString())
        End Using
    End Sub

    Private Sub ServeHttp(ByVal client As TcpClient, ByVal port As Integer)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim requestLine As String = reader.ReadLine()
            If requestLine Is Nothing Then Return
            Dim host As String = "127.0.0.1"
            Dim header As String = reader.ReadLine()
            Do While Not String.IsNullOrEmpty(header)
                If header.ToLower().StartsWith("host:") Then host = header.Substring(5).Trim()
                header = reader.ReadLine()
            Loop
            Dim target As String = requestLine.Split(" "c)(1)
            Dim url As New Uri(If(target.StartsWith("/"), "http://" & host & target, target))
            Dim status As String = "200 OK"
            Dim body As Byte() = Answer(url, port, status)
            Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            stream.Write(body, 0, body.Length)
        End Using
    End Sub

    Private Function Query(ByVal url As Uri, ByVal name As String) As String
        For Each pair As String In url.Query.TrimStart("?"c).Split("&"c)
            Dim kv As String() = pair.Split(New Char() {"="c}, 2)
            If kv.Length = 2 AndAlso kv(0) = name Then Return Uri.UnescapeDataString(kv(1))
        Next
        Return Nothing
    End Function

    Private Function Answer(ByVal url As Uri, ByVal port As Integer, ByRef status As String) As Byte()
        If CameraPorts.Contains(url.Port) AndAlso (url.IsLoopback OrElse port = url.Port) Then Return Encoding.ASCII.GetBytes(CameraIO(url))
        If url.Host = "confs.example" AndAlso url.AbsolutePath = "/get/" Then
            Dim account As String = Path.Combine(Folder, "accounts", Path.GetFileName(If(Query(url, "log"), "")))
            If File.Exists(account & ".pass") AndAlso File.ReadAllText(account & ".pass").Trim() = Query(url, "pas") Then Return File.ReadAllBytes(account & ".in5")
            Return New Byte() {}
        End If
        Dim local As String = Path.Combine(Folder, url.Host, Uri.UnescapeDataString(url.AbsolutePath).TrimStart("/"c))
        If Directory.Exists(local) Then local = Path.Combine(local, "index")
        If File.Exists(local) Then Return File.ReadAllBytes(local)
        status = "404 Not Found"
        Return New Byte() {}
    End Function

    ''' <summary>
    ''' A camera's web port: the I/O requests, and an empty 200 for any other path.
    ''' </summary>
    Private Function CameraIO(ByVal url As Uri) As String
        If url.AbsolutePath <> "/axis-cgi/io/port.cgi" Then Return ""
        Log(url.Port, Uri.UnescapeDataString(url.Query))
        Dim action As String = Query(url, "action")
        Dim check As String = Query(url, "checkoutput")
        If action IsNot Nothing Then
            Dim parts As String() = action.Split(":"c)
            Dim key As String = url.Port & ":" & parts(0)
            SyncLock Outputs
                If parts(1) = "/" Then
                    Outputs(key) = True
                ElseIf parts(1) = "\" Then
                    Outputs(key) = False
                Else
                    ' N:/ms\ : active for ms milliseconds, then back to the state it had.
                    Dim before As Boolean = Outputs.ContainsKey(key) AndAlso Outputs(key)
                    Outputs(key) = True
                    Dim ms As Integer = CInt(parts(1).Trim("/"c, "\"c))
                    Threading.Tasks.Task.Delay(ms).ContinueWith(Sub(t)
                                                                   SyncLock Outputs
                                                                       Outputs(key) = before
                                                                   End SyncLock
                                                               End Sub)
                End If
            End SyncLock
            Return "OK"
        ElseIf check IsNot Nothing Then
            Dim key As String = url.Port & ":" & check
            SyncLock Outputs
                Return "output" & check & "=" & If(Outputs.ContainsKey(key) AndAlso Outputs(key), "active", "inactive")
            End SyncLock
        End If
        Return ""
    End Function

End Module
