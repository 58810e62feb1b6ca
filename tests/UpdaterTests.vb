Imports Lansato4Updater

''' <summary>
''' The updater against the update server stand-in, through its Form1 as the program runs
''' it: Load, the "Installer !" button and the download events.
''' </summary>
Public Class UpdaterTests

    ''' <summary>
    ''' The update site is a folder under the test data; its index file holds the offered version.
    ''' </summary>
    Private ReadOnly Served As String = Path.Combine(StandInData(), "support.eltavik.example", "upd", "dalneza")

    ''' <summary>
    ''' The index is written or removed before the form is built, because Load reads it; Nothing
    ''' leaves no index, as when the server can't be reached.
    ''' </summary>
    Private Function Started(ByVal offered As String) As Form1
        Directory.CreateDirectory(Served)
        File.Delete(Path.Combine(Served, "index"))
        If offered IsNot Nothing Then File.WriteAllText(Path.Combine(Served, "index"), offered)
        Dim updater As New Form1
        updater.Show()
        Return updater
    End Function

    <Theory>
    <InlineData("9.0.0.0", "Vous pouvez installer la mise à jour...")>
    <InlineData("10.0.0.0", "Vous pouvez installer la mise à jour...")>
    <InlineData("5.0.0.0", "Dalneza est à jour!")>
    <InlineData("1.0.0.0", "Votre version est supérieure... Veinard!")>
    <InlineData(Nothing, "Problème critique / Pas d'internet...")>
    Public Sub StartShowsBothVersionsAndTheirStatus(ByVal offered As String, ByVal status As String)
        Using updater As Form1 = Started(offered)
            Assert.Equal(FileVersionInfo.GetVersionInfo(Path.Combine(Application.StartupPath, "Lansato 5.exe")).FileVersion, updater.verinst.Text)
            Assert.Equal("5.0.0.0", updater.verinst.Text)
            Assert.Equal(If(offered, ""), updater.verdispo.Text)
            Assert.Equal(status, updater.Status.Text)
            ' The button is enabled whenever an index was read, even for an equal or lower
            ' version.
            Assert.Equal(offered IsNot Nothing, updater.install.Enabled)
        End Using
    End Sub

    <Theory>
    <InlineData("5.0.0.0", False)>
    <InlineData(Nothing, False)>
    <InlineData("9.0.0.0", True)>
    Public Sub QuitsByItselfWhenTheInstallerRunsAndNothingIsToDo(ByVal offered As String, ByVal stays As Boolean)
        ' A copy of /bin/sleep under the installer's name runs for 30 seconds, so Load finds that
        ' process running.
        Dim installer As String = Path.Combine(StandInData(), "dalneza_inst_fr")
        File.Copy("/bin/sleep", installer, True)
        Using running As Process = Process.Start(installer, "30")
            Try
                Dim updater As Form1 = Started(offered)
                Assert.Equal(stays, updater.Visible)
                updater.Dispose()
            Finally
                running.Kill()
                ' Application.Exit leaves a quit message for the next modal loop: one here takes it.
                WithDialog(Sub() Call New Form().ShowDialog(), Sub(f) f.Close())
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InstallUnpacksBothZipsAndShowsTheNewVersion()
        Dim made As String = Path.Combine(StandInData(), "zips")
        Directory.CreateDirectory(Path.Combine(made, "update"))
        Directory.CreateDirectory(Path.Combine(made, "activex"))
        File.WriteAllText(Path.Combine(made, "update", "u2-update.txt"), "update")
        File.WriteAllText(Path.Combine(made, "activex", "u2-activex.txt"), "activex")
        ' The update's Lansato 5.exe, of another version than the installed one.
        Dim offered As Reflection.Emit.AssemblyBuilder = AppDomain.CurrentDomain.DefineDynamicAssembly(
            New Reflection.AssemblyName("Lansato 5") With {.Version = New Version(9, 0, 0, 0)}, Reflection.Emit.AssemblyBuilderAccess.Save, Path.Combine(made, "update"))
        offered.DefineVersionInfoResource()
        offered.DefineDynamicModule("Lansato 5.exe", "Lansato 5.exe")
        offered.Save("Lansato 5.exe")
        Dim fz As New ICSharpCode.SharpZipLib.Zip.FastZip
        ' With recursion off and an empty filter, each zip holds just that folder's files at its
        ' root.
        fz.CreateZip(Path.Combine(Served, "update.zip"), Path.Combine(made, "update"), False, "")
        fz.CreateZip(Path.Combine(Served, "activex.zip"), Path.Combine(made, "activex"), False, "")
        ' The installed one is set aside (this process has it loaded) and put back afterwards.
        Dim installed As String = Path.Combine(Application.StartupPath, "Lansato 5.exe")
        Using updater As Form1 = Started("9.0.0.0")
            File.Move(installed, installed & ".kept")
            Try
                updater.install.PerformClick()
                ' Quit stays disabled while the download and unpacking run, and comes back once
                ' the update has finished.
                Assert.False(updater.Quit.Enabled)
                Assert.True(PumpUntil(Function() updater.Status.Text = "Mise à jour terminée!"), updater.Status.Text)
                Assert.Equal(100, updater.Progress.Value)
                Assert.True(updater.Quit.Enabled)
                Assert.Equal("9.0.0.0", updater.verinst.Text)
                Assert.Equal("update", File.ReadAllText(Path.Combine(Application.StartupPath, "u2-update.txt")))
                ' The system folder is the one of the kernel32 stand-in: bin/.
                Assert.Equal("activex", File.ReadAllText(Path.Combine(Application.StartupPath, "u2-activex.txt")))
                ' Both zips are deleted from the startup folder once they have been unpacked.
                Assert.False(File.Exists(Path.Combine(Application.StartupPath, "update.zip")))
                Assert.False(File.Exists(Path.Combine(Application.StartupPath, "activex.zip")))
            Finally
                File.Delete(installed)
                File.Move(installed & ".kept", installed)
                File.Delete(Path.Combine(Application.StartupPath, "u2-update.txt"))
                File.Delete(Path.Combine(Application.StartupPath, "u2-activex.txt"))
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AFailedDownloadInstallsNothingAndGivesTheButtonsBack()
        ' Without update.zip on the site the download fails, so nothing is unpacked and the
        ' version stays at 5.0.0.0.
        File.Delete(Path.Combine(Served, "update.zip"))
        Using updater As Form1 = Started("9.0.0.0")
            updater.install.PerformClick()
            Assert.True(PumpUntil(Function() updater.Quit.Enabled), updater.Status.Text)
            Assert.True(updater.install.Enabled)
            Assert.Equal("Problème critique / Pas d'internet...", updater.Status.Text)
            Assert.Equal("5.0.0.0", updater.verinst.Text)
        End Using
    End Sub

    <Fact>
    Public Sub InstallIsRefusedWhileDalnezaRuns()
        ' A process named "Lansato 5", as Windows names Dalneza's (Mono lists it as mono-sgen).
        Dim named As String = Path.Combine(StandInData(), "Lansato 5")
        File.Copy("/bin/sleep", named, True)
        Using running As Process = Process.Start(named, "30"), updater As Form1 = Started("9.0.0.0")
            Try
                ' Exactly one dialog opens and is closed; afterwards both buttons work again and
                ' the status is unchanged.
                Dim dialogs As List(Of String) = WithDialog(Sub() updater.install.PerformClick(), Sub(box) box.Close())
                Assert.Single(dialogs)
                Assert.True(updater.install.Enabled)
                Assert.True(updater.Quit.Enabled)
                Assert.Equal("Vous pouvez installer la mise à jour...", updater.Status.Text)
            Finally
                running.Kill()
            End Try
        End Using
    End Sub

End Class
