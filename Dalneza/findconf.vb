''' <summary>
''' Lets the user pick a configuration from the .in5 files in the Confs folder, filtered by a search
''' box. Picking one hides the form, stops the main and picture-in-picture cameras when their
''' statuses match the tested values, and then loads the configuration through Form1. Showing the
''' form saves the current selection and rebuilds the list, and hiding it restores that selection.
''' </summary>
Public Class findconf
    Public LastIdentifiant As String
    Private Restoring As Boolean

    Private Sub Select_Another_Identifiant() Handles IdentifiantList.SelectedValueChanged
        ' Restoring is set only while the hide handler puts the old selection back, so that change
        ' does not load a configuration again.
        If Restoring Then Exit Sub
        Me.Hide()
        If Form1.AxisServ.Status = 263171 Or Form1.AxisServ.Status = 1027 Then
            EltavikPtzr.SetServ(Form1.Endpoint(Form1.CamNr), Form1.SerialPort(Form1.CamNr))
            EltavikPtzr.CamStop(Form1.Vx(Form1.CamNr))
            EltavikPtzr.ChfOff()
            Form1.AxisServ.Stop()
            Form1.EventOnCamNr = Form1.CamNr
            Form1.CamNr = 0
        End If
        If Form1.AxisServPip.Status = 1027 Then
            EltavikPtzr.SetServ(Form1.Endpoint(Form1.CamNrPiP), Form1.SerialPort(Form1.CamNrPiP))
            EltavikPtzr.CamStop(Form1.Vx(Form1.CamNrPiP))
            EltavikPtzr.ChfOff()
            ' If both cameras were stopped, EventOnCamNr ends up holding the PiP camera number.
            Form1.EventOnCamNr = Form1.CamNrPiP
            Form1.AxisServPip.Stop()
            Form1.CamNrPiP = 0

        End If
        ' The display name comes from the Nom key in the GENERAL section of the chosen file, while
        ' LoadConf is given the bare item name.
        Form1.CurrentIdentifiant = Form1.ReadConf("GENERAL", "Nom", Application.StartupPath & "\Confs\" & Me.IdentifiantList.SelectedItem.ToString & ".in5")
        Form1.UpdateIdentifiantProgress(Form1.CurrentIdentifiant, False)
        Form1.LoadConf(Me.IdentifiantList.SelectedItem.ToString)

    End Sub
 
    Public Sub Searchtext() Handles Search.TextChanged 'Searchtext || THE SEARCH HERE MEANS FILTER THE IDENTIFIANTLIST
        If Me.Search.Text <> "" Then
            PopulateIdentifiant()
        End If
    End Sub
    ''' <summary>
    ''' This also handles Search.TextChanged, so it runs on every edit and rebuilds the full list
    ''' when the text is cleared.
    ''' </summary>
    Public Sub PopulateIdentifiant() Handles Search.TextChanged 'PopulateIdentifiant
        Dim a As String



        IdentifiantList.Items.Clear()
        For Each foundFile As String In My.Computer.FileSystem.GetFiles _
            (Application.StartupPath & "\Confs", Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
            a = My.Computer.FileSystem.GetName(foundFile)
            ' The last dot is used, so "a.b.in5" is listed as "a.b".
            Dim o As Integer = a.LastIndexOf(".")
            If a.EndsWith(".in5") = True Then
                ' The match ignores case and checks the whole file name, extension included.
                If a.ToLower.Contains(Me.Search.Text.ToLower) _
                   Or Me.Search.Text = "" Then

                    IdentifiantList.Items.Add(a.Substring(0, o))
                End If
            End If
        Next
    End Sub
    Public Sub findconf_VisibleChanged() Handles Me.VisibleChanged
        If Me.Visible Then
            ' The selection is saved before the list is cleared and rebuilt, so it can be restored
            ' on hide.
            LastIdentifiant = CStr(Me.IdentifiantList.SelectedItem)
            Me.Search.Text = ""
            Me.Search.Select()
            PopulateIdentifiant()
        Else
            ' On hide, restore the remembered item if the list lost its selection, without loading
            ' it again.
            If Me.IdentifiantList.SelectedItem = "" Then
                Restoring = True
                Me.IdentifiantList.SelectedItem = LastIdentifiant
                Restoring = False
            End If
        End If
    End Sub
End Class
