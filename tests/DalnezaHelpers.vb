
''' <summary>
''' Starting and stopping Dalneza's main form as the program does (its default instance), with the
''' Confs folder, the registry key and the identifiant files the tests make.
''' </summary>
Public Module DalnezaHelpers

    Public ReadOnly Confs As String = Path.Combine(Application.StartupPath, "Confs")
    Private Const RegKey As String = "Software\Eltavik\Dalneza"

    ''' <summary>
    ''' An identifiant file in Confs. Its licence is base64 data that doesn't pass LoadConf's check.
    ''' </summary>
    Public Sub MakeIdentifiant(ByVal fileName As String, ByVal nom As String)
        Directory.CreateDirectory(Confs)
        File.WriteAllText(Path.Combine(Confs, fileName & ".in5"), IdentifiantText(nom))
    End Sub

    Public Function IdentifiantText(ByVal nom As String) As String
        Return "[GENERAL]" & vbCrLf & "Nom=" & nom & vbCrLf & "Login=" & Convert.ToBase64String(New Byte(31) {}) & vbCrLf &
            "[LICENCES]" & vbCrLf & "Dalneza=" & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("not the licence of this account.")) & vbCrLf
    End Function

    ''' <summary>
    ''' Clicks the message box's button that gives result, as a user would.
    ''' </summary>
    Public Sub Answer(ByVal box As Form, ByVal result As DialogResult)
        Dim buttons = box.Controls.OfType(Of Button)().Where(Function(b) b.DialogResult = result).ToList()
        If buttons.Count = 0 Then box.DialogResult = result Else buttons(0).PerformClick()
    End Sub

    ''' <summary>
    ''' The text of a message box, which Mono's draws itself and keeps in a field of its own.
    ''' </summary>
    Public Function MessageText(ByVal box As Form) As String
        Return box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box)
    End Function

    Public Sub SetReg(ByVal name As String, ByVal value As String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & RegKey, name, value)
    End Sub

    Public Function GetReg(ByVal name As String) As String
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & RegKey, name, Nothing)
    End Function

    ''' <summary>
    ''' Shows the main form (Load runs Demarrage); answer handles the dialog that opens during the
    ''' start: the licence message or the downloader. Gives that dialog's title.
    ''' </summary>
    Public Function StartDalneza(Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Return WithDialog(Sub() Dalneza.My.MyProject.Forms.Form1.Show(), If(answer, Sub(f) f.Close()))
    End Function

    ''' <summary>
    ''' Drops the forms without closing them (closing has its own test), the registry key and Confs.
    ''' </summary>
    Public Sub ResetDalneza()
        DropForms()
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree(RegKey, False)
        If Directory.Exists(Confs) Then Directory.Delete(Confs, True)
    End Sub

    ''' <summary>
    ''' Drops the forms without closing them, so that the next start is a new one.
    ''' </summary>
    Public Sub DropForms()
        Application.OpenForms.Cast(Of Form)().ToList().ForEach(Sub(f) f.Hide())
        Dalneza.My.MyProject.Forms.Form1 = Nothing
        Dalneza.My.MyProject.Forms.findconf = Nothing
        Dalneza.My.MyProject.Forms.ConfDownloader = Nothing
    End Sub

End Module
