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

#Region "Relais"

    ''' <summary>
    ''' Sends an I/O request to the current camera's video server, with the conf's login, and gives
    ''' back its answer.
    ''' </summary>
    Private Function PortRequest(ByVal query As String) As String
        Dim cl As New System.Net.WebClient
        cl.Credentials = New System.Net.NetworkCredential(Login, Pass)
        Return cl.DownloadString("http://" & Endpoint(CamNr) & ":" & WebPort(CamNr) & "/axis-cgi/io/port.cgi?" & query)
    End Function

    ''' <summary>
    ''' Sets output n (1 or 2) active or inactive, and shows it on its relay button.
    ''' </summary>
    Private Sub SetPort(ByVal n As Integer, ByVal active As Boolean)
        PortRequest("action=" & Uri.EscapeDataString(n & If(active, ":/", ":\")))
        If n = 1 Then
            PortOne = active
            Relais1Btn.Image = If(active, My.Resources.r1_, My.Resources.r1)
        Else
            PortTwo = active
            Relais2Btn.Image = If(active, My.Resources.r2_, My.Resources.r2)
        End If
    End Sub

    Public Sub OpenportOne()
        SetPort(1, True)
    End Sub

    Public Sub CloseportOne()
        SetPort(1, False)
    End Sub

    ''' <summary>
    ''' One pulse of 500 ms on output 1; its state afterwards is unchanged.
    ''' </summary>
    Public Sub CloseOpenportOne()
        PortRequest("action=" & Uri.EscapeDataString("1:/500\"))
    End Sub

    Public Sub OpenportTwo()
        SetPort(2, True)
    End Sub

    Public Sub CloseportTwo()
        SetPort(2, False)
    End Sub

    Public Sub CloseOpenportTwo()
        PortRequest("action=" & Uri.EscapeDataString("2:/500\"))
    End Sub

    ''' <summary>
    ''' Reads output 1's state into PortOne. Called when the stream starts, outside any Try, so a
    ''' server that doesn't answer leaves PortOne as it was.
    ''' </summary>
    Public Sub GetportOne()
        Try
            PortOne = PortRequest("checkoutput=1").Trim() = "output1=active"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The "Eclairage Auto" setting: whether the light is switched when a camera connects.
    ''' </summary>
    Public Function ShouldCutLight() As Boolean
        Return LoadReg("EclairageAuto", "True")
    End Function

#End Region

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
