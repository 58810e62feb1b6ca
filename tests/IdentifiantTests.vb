
''' <summary>
''' Dalneza's start, identifiants and closing (D1-D7, D20), through Form1 and its dialogs as the
''' program joins them, with the conf server stand-in.
''' </summary>
Public Class IdentifiantTests
    Implements IDisposable

    Private ReadOnly Accounts As String = Path.Combine(StandInData(), "accounts")
    Private ReadOnly Licence As String = "Aucune Licence pour Dalneza dans cet identifiant."

    Public Sub New()
        ResetDalneza()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ResetDalneza()
    End Sub

    <Fact>
    Public Sub D1_StartMakesTheFoldersRestoresTheSettingsAndSelectsTheLastIdentifiant()
        MakeIdentifiant("alpha", "Alpha")
        MakeIdentifiant("beta", "Beta")
        SetReg("LastIdentifiant", "beta")
        SetReg("Volume", "40")
        SetReg("VolumeMic", "20")
        SetReg("Mute", "True")
        Dim message As String = StartDalneza()
        Dim main = Dalneza.My.MyProject.Forms.Form1
        Assert.NotNull(message)
        For Each folder As String In {"Enregistrements", "Photos", "Confs"}
            Assert.True(Directory.Exists(Path.Combine(Application.StartupPath, folder)))
        Next
        Assert.Equal("v5.0.0.0 ", main.VersionLabel.Text)
        Assert.Equal(40, main.VolumeTrackBar.Value)
        Assert.Equal(20, main.VolumeMicTrackBar.Value)
        Assert.True(main.SoundObject.Mute)
        Assert.Equal(2, Dalneza.My.MyProject.Forms.findconf.IdentifiantList.Items.Count)
        Assert.Equal("beta", Dalneza.My.MyProject.Forms.findconf.IdentifiantList.SelectedItem)
        Assert.Equal("Beta", main.CurrentIdentifiant)
    End Sub

    <Fact>
    Public Sub D1_StartWithNoIdentifiantOpensTheDownloader()
        Dim opened As Form = Nothing
        StartDalneza(Sub(f)
                         opened = f
                         f.Close()
                     End Sub)
        Assert.IsType(Of Dalneza.ConfDownaloader)(opened)
        Assert.Equal(0, Dalneza.My.MyProject.Forms.findconf.IdentifiantList.Items.Count)
    End Sub

End Class
