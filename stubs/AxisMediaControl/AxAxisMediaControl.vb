' STAND-IN: the camera maker's ActiveX video player (AXISMEDIACONTROLLib), a renderer that can't be
' had here. It plays nothing: it keeps the settings it is given, reports the player's status
' through OnStatusChange as the real control does (1 stopped, 1027 playing), writes a blank JPEG
' for SaveCurrentImage and creates the recording file for StartRecord.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace AxAXISMEDIACONTROLLib

    Public Class _IAxisMediaControlEvents_OnStatusChangeEvent
        Public theNewStatus As Integer
        Public Sub New(ByVal theNewStatus As Integer)
            Me.theNewStatus = theNewStatus
        End Sub
    End Class

    Public Delegate Sub _IAxisMediaControlEvents_OnStatusChangeEventHandler(ByVal sender As Object, ByVal e As _IAxisMediaControlEvents_OnStatusChangeEvent)

    Public Class AxAxisMediaControl
        Inherits Control
        Implements ISupportInitialize

        Public Event OnStatusChange As _IAxisMediaControlEvents_OnStatusChangeEventHandler

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Black
        End Sub

        Public Property MediaURL As String
        Public Property MediaUsername As String
        Public Property MediaPassword As String
        Public Property AutoStart As Boolean
        Public Property H264VideoRenderer As Integer
        Public Property FullScreen As Boolean
        Public Property Mute As Boolean
        Public Property Volume As Integer
        Public Property EnableRecording As Boolean
        Public Property OcxState As AxHost.State
        Public Property AudioConfigURL As String
        Public Property AudioReceiveURL As String
        Public Property AudioTransmitURL As String
        Public Property AudioTransmitMute As Boolean
        Public Property AudioTransmitVolume As Integer
        ''' <summary>True between AudioReceiveStart and AudioReceiveStop.</summary>
        Public ReadOnly Property AudioReceiving As Boolean
            Get
                Return _audioReceiving
            End Get
        End Property
        ''' <summary>True between AudioTransmitStart and AudioTransmitStop.</summary>
        Public ReadOnly Property AudioTransmitting As Boolean
            Get
                Return _audioTransmitting
            End Get
        End Property

        Private _status As Integer = 1
        Private _audioReceiving, _audioTransmitting As Boolean

        Public ReadOnly Property Status As Integer
            Get
                Return _status
            End Get
        End Property

        Private Sub SetStatus(ByVal value As Integer)
            _status = value
            RaiseEvent OnStatusChange(Me, New _IAxisMediaControlEvents_OnStatusChangeEvent(value))
        End Sub

        Public Sub Play()
            SetStatus(1027)
        End Sub

        Public Sub [Stop]()
            SetStatus(1)
        End Sub

        Public Sub AudioReceiveStart()
            _audioReceiving = True
        End Sub
        Public Sub AudioReceiveStop()
            _audioReceiving = False
        End Sub
        Public Sub AudioTransmitStart()
            _audioTransmitting = True
        End Sub
        Public Sub AudioTransmitStop()
            _audioTransmitting = False
        End Sub

        Public Sub StartRecord(ByVal theFile As String)
            IO.File.WriteAllBytes(theFile, New Byte() {})
        End Sub
        ''' <summary>
        ''' Does nothing here, so the file StartRecord created stays empty; the real control ends
        ''' the recording it started.
        ''' </summary>
        Public Sub StopRecord()
        End Sub

        ''' <summary>
        ''' theFormat is ignored and the image is always a JPEG, while the real control picks the
        ''' saved format by it.
        ''' </summary>
        Public Sub SaveCurrentImage(ByVal theFormat As Integer, ByVal theFile As String)
            Using frame As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1)), file As IO.Stream = IO.File.Create(theFile)
                frame.Save(file, Imaging.ImageFormat.Jpeg)
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
