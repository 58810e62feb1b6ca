Imports System.IO
Imports System.Net
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Diagnostics.FileVersionInfo


Public Class Form1

    Public xp As Boolean
    ''' <summary>
    ''' Which of the two chained downloads is running: 1 for update.zip, 2 for activex.zip. Both
    ''' download handlers branch on it, and it returns to 1 after step 2 or a failure.
    ''' </summary>
    Public Etape As Integer = 1

    ''' <summary>
    ''' One WebClient carries both downloads; WithEvents lets ProgressChanged and ProgressFinished
    ''' receive its events through their Handles clauses.
    ''' </summary>
    Public WithEvents DownloadClient As New WebClient

    ''' <summary>
    ''' Writes the system directory path into lpBuffer and, per the &amp; suffix, returns a Long
    ''' with the count of characters written.
    ''' </summary>
    Private Declare Function GetSystemDirectory& Lib "kernel32" _
                    Alias "GetSystemDirectoryA" ( _
                    ByVal lpBuffer As String, _
                    ByVal nSize As Long)


    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' GetVersionInfo throws FileNotFoundException when Lansato 5.exe is not in the program
        ' folder.
        verinst.Text = GetVersionInfo(Application.StartupPath & "\Lansato 5.exe").FileVersion

        Dim cl As New WebClient
        Try
            ' The whole response body is taken as the available version; a WebException leaves the
            ' text empty, which sends Load into the offline branch below.
            verdispo.Text = cl.DownloadString("http://support.eltavik.example/upd/dalneza")
        Catch ex As WebException
            verdispo.Text = ""
        End Try

        If verdispo.Text <> "" Then

            ' Compared part by part as numbers, so 10.0.0.0 comes after 9.0.0.0.
            Dim dispo As New Version(verdispo.Text), inst As New Version(verinst.Text)
            If dispo > inst Then
                Status.Text = "Vous pouvez installer la mise à jour..."
            ElseIf dispo = inst Then
                Status.Text = "Dalneza est à jour!"
                ' When a process named dalneza_inst_fr is running, there is nothing to install and
                ' the updater closes itself.
                If IsRunning("dalneza_inst_fr") Then Application.Exit()
            ElseIf dispo < inst Then
                Status.Text = "Votre version est supérieure... Veinard!"
            End If

        Else
            Status.Text = "Problème critique / Pas d'internet..."
            install.Enabled = False
            If IsRunning("dalneza_inst_fr") Then Application.Exit()
        End If

    End Sub

    Private Sub install_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles install.Click


        ' The archive is extracted over the program folder that holds Lansato 5.exe, so the update
        ' refuses to start while that process runs.
        If IsRunning("Lansato 5") = True Then
            MsgBox("Vous devez d'abord fermer Dalneza")
            Exit Sub
        End If
        ' Quit stays disabled through both steps; only the end of step 2 or a failed download
        ' enables it again.
        Quit.Enabled = False
        install.Enabled = False

        File.Delete(Application.StartupPath & "\update.zip")

        Dim uri As New Uri("http://support.eltavik.example/upd/dalneza/update.zip")
        Me.DownloadClient.DownloadFileAsync(uri, _
              Application.StartupPath & "\update.zip")

    End Sub

    Private Sub ProgressChanged(ByVal sender As Object, _
                     ByVal e As DownloadProgressChangedEventArgs) _
                     Handles DownloadClient.DownloadProgressChanged

        If Etape = 1 Then
            ' Each download fills half of the bar: step 1 maps 0-100% to 0-50, step 2 to 50-100.
            ' At 45% in step 1, 45 / 2 is 22.5, which the Integer Value rounds to even, 22.
            Me.Progress.Value = e.ProgressPercentage / 2

            Me.Status.Text = ("Téléchargement... " & Math.Round(e.ProgressPercentage / 2) & "%")
        ElseIf Etape = 2 Then
            Me.Progress.Value = (e.ProgressPercentage / 2) + 50
            Me.Status.Text = ("Téléchargement... " & Math.Round((e.ProgressPercentage / 2) + 50) & "%")
        End If
    End Sub

    Private Sub ProgressFinished(ByVal sender As Object, _
                      ByVal e As System.ComponentModel.AsyncCompletedEventArgs) _
                      Handles DownloadClient.DownloadFileCompleted

        ' A failed download installs nothing: it is said, and the buttons are given back.
        If e.Error IsNot Nothing Then
            Status.Text = "Problème critique / Pas d'internet..."
            Quit.Enabled = True
            install.Enabled = True
            Etape = 1
            Exit Sub
        End If

        If Etape = 1 Then
            Me.Status.Text = "Téléchargement Lansato 5 terminé"

            Dim fz As New FastZip

            fz.ExtractZip(Application.StartupPath & "\update.zip", Application.StartupPath, "")
            File.Delete(Application.StartupPath & "\update.zip")

            Quit.Enabled = False
            install.Enabled = False


            File.Delete(Application.StartupPath & "\activex.zip")
            Dim uri As New Uri("http://support.eltavik.example/upd/dalneza/activex.zip")
            ' This handler runs on the form's thread, where the WebClient raises its events, so
            ' Etape becomes 2 before any event of the second download is handled.
            Me.DownloadClient.DownloadFileAsync(uri, _
                  Application.StartupPath & "\activex.zip")
            Etape = 2
        ElseIf Etape = 2 Then
            Me.Status.Text = "Téléchargement ActiveX terminé"

            Dim fz As New FastZip

            Dim SystemDirectory As String = Space(260)
            Dim Length As Integer = GetSystemDirectory(SystemDirectory, 260)
            ' The buffer was 260 spaces; the returned length cuts off what the path did not fill,
            ' so a return of 19 keeps the first 19 characters.
            SystemDirectory = SystemDirectory.Substring(0, Length)
            fz.ExtractZip(Application.StartupPath & "\activex.zip", SystemDirectory, "")
            File.Delete(Application.StartupPath & "\activex.zip")

            Status.Text = "Mise à jour terminée!"

            verinst.Text = GetVersionInfo(Application.StartupPath & "\Lansato 5.exe").FileVersion
            Quit.Enabled = True
            Etape = 1
        End If

    End Sub

    Private Sub Quit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Quit.Click
        Application.Exit()
    End Sub


    ''' <summary>
    ''' Checks every process, without stopping at a match, against the name without its .exe
    ''' extension; with no As clause the Boolean comes back as Object.
    ''' </summary>
    Public Function IsRunning(ByVal ProcessName As String)
        Dim Found As Boolean
        For Each Process As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
            If Process.ProcessName = ProcessName Then
                Found = True
            End If
        Next
        Return Found
    End Function
End Class
