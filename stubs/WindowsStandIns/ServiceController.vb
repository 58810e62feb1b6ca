' STAND-IN: Windows' service manager, which isn't on this machine (Mono's own
' ServiceController.GetServices throws NotImplementedException). It answers with no service, as a
' Windows without the Aero service (UxSms) would, so Form1.CheckAeroRunning gives False.
Namespace System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    Public Class ServiceController
        Public Property ServiceName As String
        Public Property Status As ServiceControllerStatus

        Public Shared Function GetServices() As ServiceController()
            Return New ServiceController() {}
        End Function
    End Class

End Namespace
