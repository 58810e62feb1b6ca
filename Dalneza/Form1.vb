' Holds the shared state of a camera-viewing window. Each camera's configuration sits in parallel
' arrays indexed by camera number, alongside timers and flags for focus, recording blink and video
' settings. Win32 and iphlpapi imports handle INI profile files, dragging the window and ARP
' lookups. Field initializers run before the constructor body, so every timer, worker and array
' exists before InitializeComponent builds the controls. Disposal releases the designer's
' component container and then the base form.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.ComponentModel
Imports System.ServiceProcess
Imports System.Net

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True). A finalizer
            ' call skips them because managed objects may already have been collected.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DepuisUnFichierToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EtatDeLaConnectionDistanteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LumAuto As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EclairageAutoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoconnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SauverLétatActuelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriseEnMainÀDistanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AxisContainer As System.Windows.Forms.Panel
    Friend WithEvents AxisServPipContainer As System.Windows.Forms.Panel
    Friend WithEvents PlayContext As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LireUnEnregistrementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfficherUnePhotoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoundObject As AxAXISMEDIACONTROLLib.AxAxisMediaControl
    Friend WithEvents myportbrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents DiagnosticRéseauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManuelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiseÀJourToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QualInfo As Dalneza.cLabel
    Friend WithEvents Diag_btn As System.Windows.Forms.PictureBox

    'Config Declaration'
    Public CurrentIdentifiant As String
    ''' <summary>
    ''' New String(128) {} gives 129 slots, indices 0 to 128, the same size as the Type(128) style
    ''' declarations below, so all these arrays can share one camera index.
    ''' </summary>
    Public Nom()  As String = New String(128) {}
    Public MacAdress() As String = New String(128) {}
    Public Relais() As String = New String(128) {}
    Public Type(128) As String
    Public Camname(128) As String
    Public Ip(128) As String
    Public Dns(128) As String
    Public WebPort(128) As String
    Public SerialPort(128) As String
    Public RtpPort(128) As String
    Public Login As String
    Public Pass As String
    Public Vx(128) As String
    Public Quality(128) As String
    Public Endpoint(128) As String
    ''' <summary>
    ''' Boolean arrays start with every entry False until configuration sets them.
    ''' </summary>
    Public Lan(128) As Boolean
    Public XP As Boolean
    'END config declaration

    Public CamNr As Integer
    Public CamNrPiP As Integer
    ''' <summary>
    ''' Like the string arrays, this holds 129 entries, one per camera index 0 to 128, each starting
    ''' at zero.
    ''' </summary>
    Public SoundFromNr(128) As Integer
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers may touch controls
    ''' directly.
    ''' </summary>
    Public WithEvents ReGetFocusTimer As New System.Windows.Forms.Timer
    ' Why is it named ReGetFocusTimer ? You might ask...
    ' This timer rechecks if the window zoom/focus/steering controls of the three pbx "Zone Template" is enabled
    Public CanSound As Boolean = True
    Public WithEvents Focustimer As New System.Windows.Forms.Timer
    Public PressedTileImage As Bitmap
    ' When a cam window have focus, it can store its number here to assign right command to right button
    Public ContextMenuCamNr As Integer
    Public Flipped As Boolean = False
    Public CanMove As Boolean = True
    Public IsKeyDown As Boolean
    Public WithEvents VideoSettingsTimer As New System.Windows.Forms.Timer
    Public Percent As Integer
    Public PiPPercent As Integer
    Public RatioLock As Boolean = True


    ''' <summary>
    ''' The ANSI variant copies at most nSize characters into the StringBuilder and returns the
    ''' count copied. The builder's capacity must be at least nSize, and lpDefault is returned when
    ''' the key is absent.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Long
    ''' <summary>
    ''' Calling ReleaseCapture and then sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat
    ''' a mouse press as a title-bar drag, so the form can be moved by any area.
    ''' </summary>
    Private Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Private Const HTCAPTION As Integer = 2
    Private Const WM_NCLBUTTONDOWN As Integer = 161

    'REQUIRED TO GRAB LAN CAMERAS
    <System.Runtime.InteropServices.DllImport("iphlpapi.dll", ExactSpelling:=True)> _
    Public Shared Function SendARP(ByVal destIp As Int32, ByVal srcIP As Int32, ByVal macAddr As Byte(), ByRef physicalAddrLen As UInteger) As Int32
    End Function
    ''' <summary>
    ''' BackgroundWorker runs DoWork off the UI thread, so results must reach controls through
    ''' ReportProgress or RunWorkerCompleted.
    ''' </summary>
    Public WithEvents BackCamChecker As New BackgroundWorker
    Private WithEvents CamStatus As New CamStatusEvents
    'END REQ

    'GIVE FOCUS When LUM FOCUS ETC ARE PUSHED
    Private Declare Function SetFocus Lib "user32" (ByVal hwnd As IntPtr) As IntPtr
    ''' <summary>
    ''' SetForegroundWindow brings a window to the front. SetFocus, declared above, only moves
    ''' keyboard focus within the calling thread's windows.
    ''' </summary>
    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As IntPtr) As Integer
    'GIVE FOCUS When LUM FOCUS ETC ARE PUSHED

    Public EventOnCamNr As Integer
    Dim trd As Thread
    Public ShouldClose, AutoConnectDone As Boolean


    ''' <summary>
    ''' A UI-thread timer, so its Tick handler may change controls directly.
    ''' </summary>
    Public WithEvents RecBlink As New System.Windows.Forms.Timer

    '################ REC RECGET
    Private secs As Integer
    ''' <summary>
    ''' Counters start at zero.
    ''' </summary>
    Private PhotoCounter As Integer

    Public UpdateMode As Boolean
    Public IsNav As Boolean = False

    Public PortOne, PortTwo, ShouldOpenPortOne, ShouldOpenPortTwo As Boolean

    ''' <summary>
    ''' The constructor only builds the designer controls, so any further setup has to happen later,
    ''' once the form exists.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
