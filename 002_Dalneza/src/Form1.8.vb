Imports AxAXISMEDIACONTROLLib.AxAxisMediaControl
Imports System.Runtime.InteropServices.Marshal
Imports System.IO.Ports
Imports System.IO.Stream
Imports System.IO.File
Imports System.Security.Permissions
Imports System.Net.Sockets
Imports System.threading
Imports System.Object
Imports Microsoft.Win32
Imports System.Security
Imports System.ServiceProcess
Imports System.Xml.Serialization

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class

''' <summary>
''' Changed carries no arguments, so handlers cannot tell which camera changed.
''' </summary>
Public Class CamStatusEvents
    Public Event Changed()
    Public Sub RaiseEvents()
        ' Does nothing without handlers; handlers run synchronously on the calling thread.
        RaiseEvent Changed()
    End Sub
End Class
