Imports System.Windows.Forms
Imports System.Net

Public Class ConfDownloader
    Public WithEvents WebCL As New System.Net.WebClient
    Public fnametoload As String
    Private Sub OK_Button_Click() Handles OK_Button.Click
        ' Disabled until CL_Finish runs, so a second download cannot start while one is still
        ' running.
        OK_Button.Enabled = False
        ' Clears the last download so that CL_Finish judges only the new response; File.Delete
        ' raises no error when the file is absent.
        System.IO.File.Delete(Application.StartupPath & "\Confs\NewConf.in5")
        ' authentication
        WebCL.Credentials() = New System.Net.NetworkCredential("<USERNAME>", "<PASSWORD>")
        Try
            ' DownloadFileAsync returns at once, so this Try only catches failures raised while
            ' starting; errors during the transfer arrive in CL_Finish as e.Error. Escaping keeps
            ' characters such as & or = in the login from breaking the query.
            WebCL.DownloadFileAsync(New Uri("http://confs.example/get/?log=" & Uri.EscapeDataString(IdentifiantText.Text) & "&pas=" & Uri.EscapeDataString(PassText.Text)), Application.StartupPath & "\Confs\NewConf.in5")
        Catch ex As Exception
            Status.Text = "Connectivité internet inexistante"
        End Try
    End Sub


    Private Sub CL_Progress(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles WebCL.DownloadProgressChanged
        ' ProgressPercentage is already a whole number from 0 to 100.
        DownloadProgress.Value() = e.ProgressPercentage
        Status.Text = Math.Round(e.ProgressPercentage) & " %"
    End Sub

    Private Sub CL_Finish(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles WebCL.DownloadFileCompleted
        ' Reset first, so fnametoload names a profile only when this download ends with a stored
        ' file.
        fnametoload = Nothing
        OK_Button.Enabled = True
        ' A download that failed stores nothing: the server gave no identifiant to judge.
        If e.Error IsNot Nothing Then
            Status.Text = "Connectivité internet inexistante"
            System.IO.File.Delete(Application.StartupPath & "\Confs\NewConf.in5")
            Exit Sub
        End If
        ' The profile name is the GENERAL/Nom value with spaces turned into underscores and any
        ' folder part dropped, so "Site Nord" gives Site_Nord.in5.
        Dim profilename As String = System.IO.Path.GetFileName(Form1.ReadConf("GENERAL", "Nom", Application.StartupPath & "\Confs\NewConf.in5").Replace(" ", "_"))
        ' An empty response is taken as a rejected login.
        If GetFileSize(Application.StartupPath & "\Confs\NewConf.in5") = 0 Then
            Status.Text = "Identifiant ou Mot de passe éronés"
            System.IO.File.Delete(Application.StartupPath & "\Confs\NewConf.in5")
        Else
            If System.IO.File.Exists(Application.StartupPath & "\Confs\" & profilename & ".in5") Then
                ' In update mode the existing profile is replaced without asking.
                If Form1.UpdateMode = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Confs\" & profilename & ".in5")
                Else
                    If MsgBox("Ce fichier existe déja, voulez vous le remplacer?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        System.IO.File.Delete(Application.StartupPath & "\Confs\" & profilename & ".in5")
                    Else
                        ' Declining keeps NewConf.in5 in place, and the next OK click deletes it.
                        Exit Sub
                    End If
                End If
            End If

            ' File.Move throws if the target already exists, which is why the existing profile is
            ' deleted above.
            System.IO.File.Move(Application.StartupPath & "\Confs\NewConf.in5", Application.StartupPath & "\Confs\" & profilename.Replace(" ", "_") & ".in5")
            If Form1.UpdateMode = True Then
                Status.Text = profilename.Replace(" ", "_") & ".in5 mis à jour!"
            Else
                Status.Text = profilename.Replace(" ", "_") & ".in5 Téléchargé!"
            End If

            fnametoload = profilename

        End If
    End Sub

    Private Function GetFileSize(ByVal MyFilePath As String) As Long

        ' Create a new instance of the FileInfo class.
        Dim MyFileInfo As New System.IO.FileInfo(MyFilePath)
        ' Return the size of the file.
        GetFileSize = MyFileInfo.Length

    End Function

    Private Sub CheckBox1_CheckedChanged() Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            PassText.PasswordChar = "*"
        Else
            ' Chr(0) as PasswordChar shows the password in clear.
            PassText.PasswordChar = Chr(0)
        End If
    End Sub

    Private Sub ConfDownloader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Status.Text = "Prêt..."
        DownloadProgress.Value = 0
        CheckBox1.Checked = True
        ' Update mode refills the stored login and password and starts the download without
        ' waiting for a click.
        If Form1.UpdateMode = True Then
            CheckBox1.Visible = False
            IdentifiantText.Text = Form1.Login
            PassText.Text = Form1.Pass
            Call OK_Button_Click()

        Else
            CheckBox1.Visible = True
            IdentifiantText.Text = ""
            PassText.Text = ""
        End If
    End Sub

    Private Sub Quit_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
