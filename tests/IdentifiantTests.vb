
''' <summary>
''' Dalneza's start, identifiants and closing, through Form1 and its dialogs as the
''' program joins them, with the conf server stand-in.
''' </summary>
Public Class IdentifiantTests
    Implements IDisposable

    Private ReadOnly Accounts As String = Path.Combine(StandInData(), "accounts")
    ''' <summary>
    ''' The text of the licence message the tests expect when a conf is loaded; MakeIdentifiant
    ''' writes a licence that fails LoadConf's check, so loading any of its files gives this
    ''' message.
    ''' </summary>
    Private ReadOnly Licence As String = "Aucune Licence pour Dalneza dans cet identifiant."

    ''' <summary>
    ''' Each test starts with no forms, no registry key and no Confs folder, and Dispose clears them
    ''' again, so the default-instance forms and the saved settings never carry over between tests.
    ''' </summary>
    Public Sub New()
        ResetDalneza()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ResetDalneza()
    End Sub

    <Fact>
    Public Sub StartMakesTheFoldersRestoresTheSettingsAndSelectsTheLastIdentifiant()
        ' The two folders are deleted first, so the assertion below passes only if the start makes
        ' them again.
        For Each folder As String In {"Enregistrements", "Photos"}
            If Directory.Exists(Path.Combine(Application.StartupPath, folder)) Then Directory.Delete(Path.Combine(Application.StartupPath, folder), True)
        Next
        MakeIdentifiant("alpha", "Alpha")
        MakeIdentifiant("beta", "Beta")
        ' The registry value names a file in Confs without its .in5 extension; here "beta" should
        ' be selected and its Nom "Beta" loaded.
        SetReg("LastIdentifiant", "beta")
        SetReg("Volume", "40")
        SetReg("VolumeMic", "20")
        SetReg("Mute", "True")
        ' Exactly one dialog opens during this start, the licence message for beta, and
        ' StartDalneza's default answer just closes it.
        Dim messages As List(Of String) = StartDalneza()
        Dim main = Dalneza.My.MyProject.Forms.Form1
        Assert.Single(messages)
        For Each folder As String In {"Enregistrements", "Photos", "Confs"}
            Assert.True(Directory.Exists(Path.Combine(Application.StartupPath, folder)))
        Next
        Assert.Equal("v5.0.0.0 ", main.VersionLabel.Text)
        Assert.Equal(40, main.VolumeTrackBar.Value)
        Assert.Equal(20, main.VolumeMicTrackBar.Value)
        Assert.True(main.SoundObject.Mute)
        ' Both files in Confs are listed by file name, and the one named in LastIdentifiant is
        ' selected.
        Assert.Equal(2, Dalneza.My.MyProject.Forms.findconf.IdentifiantList.Items.Count)
        Assert.Equal("beta", Dalneza.My.MyProject.Forms.findconf.IdentifiantList.SelectedItem)
        ' CurrentIdentifiant holds the Nom from inside the file, not the file name, hence "Beta"
        ' against "beta".
        Assert.Equal("Beta", main.CurrentIdentifiant)
    End Sub

    <Fact>
    Public Sub StartWithNoIdentifiantOpensTheDownloader()
        Dim opened As Form = Nothing
        ' With no .in5 file in Confs, the dialog the start opens is the downloader; the answer
        ' records it and closes it so that Show can return.
        StartDalneza(Sub(f)
                         opened = f
                         f.Close()
                     End Sub)
        Assert.IsType(Of Dalneza.ConfDownloader)(opened)
        Assert.Equal(0, Dalneza.My.MyProject.Forms.findconf.IdentifiantList.Items.Count)
    End Sub

    <Fact>
    Public Sub TheBarOpensTheFilteredPopupAndASelectionLoadsTheConf()
        MakeIdentifiant("alpha", "Alpha")
        MakeIdentifiant("beta_hall", "Beta Hall")
        StartDalneza()
        Dim main = Dalneza.My.MyProject.Forms.Form1
        Dim popup = Dalneza.My.MyProject.Forms.findconf
        ' Hiding the popup first lets the next assertion prove that a mouse-up on the progress bar
        ' shows it.
        popup.Hide()
        Raise(main.IdentifiantProgress, "OnMouseUp", Press())
        Assert.True(popup.Visible)
        ' "BETA" keeps "beta_hall" and drops "alpha", so the filter ignores case and matches
        ' within file names.
        popup.Search.Text = "BETA"
        Assert.Equal(New Object() {"beta_hall"}, popup.IdentifiantList.Items.Cast(Of Object)().ToArray())
        Dim said As String = Nothing
        ' Setting the selection loads that conf. The only dialog is the licence message, whose
        ' text is read through MessageText because Mono's message box draws its text itself.
        Dim messages = WithDialog(Sub() popup.IdentifiantList.SelectedIndex = 0,
                                  Sub(f)
                                      said = MessageText(f)
                                      f.Close()
                                  End Sub)
        Assert.Single(messages)
        Assert.Equal(Licence, said)
        Assert.False(popup.Visible)
        Assert.Equal("Beta Hall", main.CurrentIdentifiant)
        ' The expected title has a lower-case "hall", while CurrentIdentifiant keeps the Nom's own
        ' case.
        Assert.Equal("Beta hall - Camérail Dalneza", main.Text)
        ' Showing the popup again sets up the Activated case checked below.
        popup.Show()
        ' Hidden with the list refilled and nothing chosen, the popup selects its identifiant again
        ' without loading it again.
        Assert.Empty(WithDialog(Sub() Raise(main, "OnActivated", EventArgs.Empty), Sub(f) f.Close()))
        Assert.False(popup.Visible)
        Assert.Equal("beta_hall", popup.IdentifiantList.SelectedItem)
    End Sub

    ''' <summary>
    ''' Drives the internet download. The downloader dialog gets login and pass; any other dialog
    ''' opened meanwhile is answered, a two-button box with replace and a one-button box with OK.
    ''' Returns the downloader's status text once the request ends.
    ''' </summary>
    Private Function Download(ByVal login As String, ByVal pass As String, Optional ByVal replace As DialogResult = DialogResult.Yes, Optional ByVal proxy As Net.IWebProxy = Nothing) As String
        Dim status As String = Nothing
        WithDialog(Sub() Dalneza.My.MyProject.Forms.Form1.DepuisInternetToolStripMenuItem1.PerformClick(),
                   Sub(f)
                       Dim downloader = TryCast(f, Dalneza.ConfDownloader)
                       If downloader Is Nothing Then
                           Answer(f, If(f.Controls.OfType(Of Button)().Count() = 2, replace, DialogResult.OK))
                           Return
                       End If
                       ' A proxy given here replaces the downloader WebClient's proxy, so its
                       ' request can be sent to a port where nothing listens.
                       If proxy IsNot Nothing Then downloader.WebCL.Proxy = proxy
                       downloader.IdentifiantText.Text = login
                       downloader.PassText.Text = pass
                       downloader.OK_Button.PerformClick()
                       ' OK enabled again and a status other than "Prêt..." mean the request has
                       ' finished, whether it succeeded or failed; PumpUntil gives up after its
                       ' default 10 seconds.
                       PumpUntil(Function() downloader.OK_Button.Enabled AndAlso downloader.Status.Text <> "Prêt...")
                       status = downloader.Status.Text
                       downloader.Close()
                   End Sub)
        Return status
    End Function

    Private Sub Serve(ByVal login As String, ByVal pass As String, ByVal nom As String)
        File.WriteAllText(Path.Combine(Accounts, login & ".pass"), pass)
        File.WriteAllText(Path.Combine(Accounts, login & ".in5"), IdentifiantText(nom))
    End Sub

    <Fact>
    Public Sub DownloadStoresTheIdentifiantUnderItsOwnName()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        Serve("gare", "s3cret", "Gare du Nord")
        ' The file is stored under its Nom with spaces turned into underscores, so "Gare du Nord"
        ' gives Gare_du_Nord.in5, and the list shows that name.
        Assert.Equal("Gare_du_Nord.in5 Téléchargé!", Download("gare", "s3cret"))
        Assert.Contains("Nom=Gare du Nord", File.ReadAllText(Path.Combine(Confs, "Gare_du_Nord.in5")))
        Assert.Contains("Gare_du_Nord", Dalneza.My.MyProject.Forms.findconf.IdentifiantList.Items.Cast(Of String)())
        Assert.False(File.Exists(Path.Combine(Confs, "NewConf.in5")))
    End Sub

    <Fact>
    Public Sub AWrongLoginIsSaidAndStoresNothing()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        Serve("gare", "s3cret", "Gare du Nord")
        Assert.Equal("Identifiant ou Mot de passe éronés", Download("gare", "wrong"))
        ' Confs still holds only alpha.in5, so a refused login writes no file.
        Assert.Equal({Path.Combine(Confs, "alpha.in5")}, Directory.GetFiles(Confs))
    End Sub

    <Fact>
    Public Sub AConfServerOutOfReachIsSaidAndStoresNothing()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        Serve("gare", "s3cret", "Gare du Nord")
        ' A proxy port where nothing listens.
        Assert.Equal("Connectivité internet inexistante", Download("gare", "s3cret", proxy:=New Net.WebProxy("http://127.0.0.1:18098")))
        Assert.Equal({Path.Combine(Confs, "alpha.in5")}, Directory.GetFiles(Confs))
    End Sub

    <Theory>
    <InlineData(DialogResult.Yes, "Nom=Gare du Nord")>
    <InlineData(DialogResult.No, "Nom=Old")>
    Public Sub AnExistingFileIsReplacedOnlyWhenTheUserSaysYes(ByVal replace As DialogResult, ByVal kept As String)
        ' The Nom "Old" tells the two outcomes apart: Yes overwrites the file with the served Nom
        ' "Gare du Nord", while No keeps Old.
        MakeIdentifiant("Gare_du_Nord", "Old")
        StartDalneza()
        Serve("gare", "s3cret", "Gare du Nord")
        Download("gare", "s3cret", replace)
        Assert.Contains(kept, File.ReadAllText(Path.Combine(Confs, "Gare_du_Nord.in5")))
    End Sub

    <Fact>
    Public Sub HidePasswordTogglesTheMask()
        ' A fresh downloader that is never shown is enough here: checking CheckBox1 sets the mask
        ' to '*', and unchecking it sets Chr(0), which means no mask.
        Dim downloader As New Dalneza.ConfDownloader
        downloader.CheckBox1.Checked = True
        Assert.Equal("*"c, downloader.PassText.PasswordChar)
        downloader.CheckBox1.Checked = False
        Assert.Equal(Chr(0), downloader.PassText.PasswordChar)
    End Sub

    <Fact>
    Public Sub UpdateDownloadsTheCurrentIdentifiantAgain()
        MakeIdentifiant("Gare_du_Nord", "Old")
        StartDalneza()
        Serve("gare", "s3cret", "Gare du Nord")
        Dim main = Dalneza.My.MyProject.Forms.Form1
        ' The update reads Login and Pass from the main form, so no text is typed and the answer
        ' only waits for OK to be enabled again.
        main.Login = "gare"
        main.Pass = "s3cret"
        Dim status As String = Nothing
        WithDialog(Sub() main.MettreÀJourToolStripMenuItem1.PerformClick(),
                   Sub(f)
                       Dim downloader = CType(f, Dalneza.ConfDownloader)
                       PumpUntil(Function() downloader.OK_Button.Enabled)
                       status = downloader.Status.Text
                       f.Close()
                   End Sub)
        Assert.Equal("Gare_du_Nord.in5 mis à jour!", status)
        Assert.Contains("Nom=Gare du Nord", File.ReadAllText(Path.Combine(Confs, "Gare_du_Nord.in5")))
    End Sub

    <Fact>
    Public Sub ImportCopiesTheChosenFileIntoConfsAndLeavesConfsOwnFileWhole()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        Dim chosen As String = Path.Combine(StandInData(), "imported.in5")
        File.WriteAllText(chosen, "[GENERAL]" & vbCrLf & "Nom=Imported" & vbCrLf)
        Import(chosen)
        Assert.Contains("Nom=Imported", File.ReadAllText(Path.Combine(Confs, "imported.in5")))
        ' Importing alpha.in5 onto itself must leave its content whole, checked against the exact
        ' text MakeIdentifiant wrote.
        Import(Path.Combine(Confs, "alpha.in5"))
        Assert.Equal(IdentifiantText("Alpha"), File.ReadAllText(Path.Combine(Confs, "alpha.in5")))
    End Sub

    ''' <summary>
    ''' Answers the open-file dialog as a user would: it types the path into the visible editable
    ''' combo box, then clicks the button whose text contains Open or Ouvrir, so both English and
    ''' French dialogs work.
    ''' </summary>
    Private Sub Import(ByVal chosen As String)
        WithDialog(Sub() Dalneza.My.MyProject.Forms.Form1.DepuisUnFichierToolStripMenuItem1.PerformClick(),
                   Sub(f)
                       Dim combo As Control = AllControls(f).First(Function(c) TypeOf c Is ComboBox AndAlso c.Visible AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)
                       combo.Text = chosen
                       AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Contains("Open") OrElse b.Text.Contains("Ouvrir")).PerformClick()
                   End Sub)
    End Sub

    <Theory>
    <InlineData(DialogResult.Yes, False)>
    <InlineData(DialogResult.No, True)>
    Public Sub DeleteRemovesTheSelectedIdentifiantAfterYes(ByVal said As DialogResult, ByVal stays As Boolean)
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        ' Answer clicks the confirmation's Yes or No button; only Yes deletes alpha.in5.
        WithDialog(Sub() Dalneza.My.MyProject.Forms.Form1.SupprimerToolStripMenuItem1.PerformClick(), Sub(f) Answer(f, said))
        Assert.Equal(stays, File.Exists(Path.Combine(Confs, "alpha.in5")))
    End Sub

    <Fact>
    Public Sub TheShownListFollowsTheConfsFolder()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        Dim list = Dalneza.My.MyProject.Forms.findconf.IdentifiantList
        ' The popup is shown first; while it is shown, its list picks up files added to and
        ' removed from Confs, which PumpUntil waits for.
        Raise(Dalneza.My.MyProject.Forms.Form1.IdentifiantProgress, "OnMouseUp", Press())
        MakeIdentifiant("gamma", "Gamma")
        Assert.True(PumpUntil(Function() list.Items.Contains("gamma")))
        File.Delete(Path.Combine(Confs, "gamma.in5"))
        Assert.True(PumpUntil(Function() Not list.Items.Contains("gamma")))
    End Sub

    <Fact>
    Public Sub ClosingSavesTheStateAndVirtualizeWipesTheConfs()
        MakeIdentifiant("alpha", "Alpha")
        StartDalneza()
        Dim main = Dalneza.My.MyProject.Forms.Form1
        main.VolumeTrackBar.Value = 70
        main.VolumeMicTrackBar.Value = 15
        main.SoundObject.Mute = True
        ' A file added to Confs while the popup is hidden leaves the loaded identifiant selected.
        MakeIdentifiant("gamma", "Gamma")
        ' The result is ignored. This only gives the folder change one second to reach the hidden
        ' popup, which must keep alpha selected for the LastIdentifiant check below.
        PumpUntil(Function() Dalneza.My.MyProject.Forms.findconf.IdentifiantList.SelectedItem Is Nothing, 1)
        ' A file named virtualize beside the program makes closing wipe Confs, as the last
        ' assertion checks; Finally removes it even on failure, so other tests do not close that
        ' way.
        File.WriteAllText(Path.Combine(Application.StartupPath, "virtualize"), "")
        Try
            main.Close()
            ' Its Application.Exit leaves a quit message for the next modal loop: one here takes it.
            WithDialog(Sub() Call New Form().ShowDialog(), Sub(f) f.Close())
        Finally
            File.Delete(Path.Combine(Application.StartupPath, "virtualize"))
        End Try
        ' The registry keeps every value as a string, so the trackbar numbers and the Mute flag
        ' come back as "70", "15" and "True".
        Assert.Equal("alpha", GetReg("LastIdentifiant"))
        Assert.Equal("70", GetReg("Volume"))
        Assert.Equal("15", GetReg("VolumeMic"))
        Assert.Equal("True", GetReg("Mute"))
        Assert.Empty(Directory.GetFiles(Confs))
    End Sub

End Class
