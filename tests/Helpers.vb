''' <summary>
''' What the tests share: the stand-in server started once in this process, with its data folder and
''' the proxy that leads the programs' web requests to it, and a pump for the forms' events.
''' </summary>
Public Module Helpers

    Public Const ProxyPort As Integer = 18079
    Private _data As String

    ''' <summary>
    ''' The stand-in's data folder; the first call starts it, and the programs' WebClients then
    ''' reach it through the default proxy, as they do through http_proxy when a user runs them.
    ''' </summary>
    Public Function StandInData() As String
        If _data Is Nothing Then
            _data = Path.Combine(Path.GetTempPath(), "standin-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Path.Combine(_data, "accounts"))
            StubServer.StubServer.Start(ProxyPort, _data, New String() {Path.Combine(Application.StartupPath, "..", "stubs", "StubServer", "sample", "accounts", "demo.in5")})
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & ProxyPort)
        End If
        Return _data
    End Function

    ''' <summary>
    ''' Runs the forms' events until the condition holds or the time runs out; gives the condition.
    ''' </summary>
    Public Function PumpUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    ''' <summary>
    ''' Calls act; every modal dialog that opens meanwhile is handed to answer, which must close it.
    ''' Gives the dialogs' titles, in order.
    ''' </summary>
    Public Function WithDialog(ByVal act As Action, ByVal answer As Action(Of Form)) As List(Of String)
        Dim titles As New List(Of String)
        Dim known As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim watch As New Timer With {.Interval = 50}
        AddHandler watch.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If Not known.Contains(f) AndAlso f.Modal AndAlso f.Visible Then
                                           known.Add(f)
                                           titles.Add(f.Text)
                                           f.BeginInvoke(Sub() answer(f))
                                       End If
                                   Next
                               End Sub
        watch.Start()
        act()
        watch.Stop()
        Return titles
    End Function

    ''' <summary>
    ''' Raises a control's event as Windows Forms does, through its protected On... method.
    ''' </summary>
    Public Sub Raise(ByVal target As Control, ByVal onMethod As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onMethod, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' The control and every control inside it.
    ''' </summary>
    Public Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return {c}.Concat(c.Controls.OfType(Of Control).SelectMany(Function(child) AllControls(child)))
    End Function

    Public Function Press(Optional ByVal button As MouseButtons = MouseButtons.Left) As MouseEventArgs
        Return New MouseEventArgs(button, 1, 5, 5, 0)
    End Function

End Module
