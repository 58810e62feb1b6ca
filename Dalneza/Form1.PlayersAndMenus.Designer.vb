Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents AxisServ As AxAXISMEDIACONTROLLib.AxAxisMediaControl
    Friend WithEvents VolumeTrackBar As Dalneza.gTrackBar
    Friend WithEvents VolumeMicTrackBar As Dalneza.gTrackBar
    Friend WithEvents DebitVideoTrackBar As Dalneza.gTrackBar
    Friend WithEvents Perf As System.Windows.Forms.PictureBox
    Friend WithEvents Qual As System.Windows.Forms.PictureBox
    Friend WithEvents IdentifiantProgress As System.Windows.Forms.PictureBox
    Friend WithEvents CommandeTip As System.Windows.Forms.ToolTip
    Friend WithEvents MenuEtoile As System.Windows.Forms.PictureBox
    Friend WithEvents CrossA As System.Windows.Forms.PictureBox
    Friend WithEvents CrossB As System.Windows.Forms.PictureBox
    Friend WithEvents CrossD As System.Windows.Forms.PictureBox
    Friend WithEvents CrossC As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuEtoile As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents IdentifiantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MettreÀJourToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NouvelIdentifiantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupprimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSystemWatch As System.IO.FileSystemWatcher
    Friend WithEvents Sound As System.Windows.Forms.PictureBox
    Friend WithEvents Mic As System.Windows.Forms.PictureBox
    Friend WithEvents ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RatioLock_Btn As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepuisUnFichierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionLabel As Dalneza.cLabel
    Friend WithEvents AxisServPip As AxAXISMEDIACONTROLLib.AxAxisMediaControl
    Friend WithEvents Flip_Btn As System.Windows.Forms.PictureBox
    Friend WithEvents UtilitairesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurerLeRouteurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfficherLaConfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViaUpnpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManuellementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MettreÀJourToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupprimerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepuisInternetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
