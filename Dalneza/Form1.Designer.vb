Partial Class Form1
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PlayerPanel = New System.Windows.Forms.Panel()
        Me.QualInfo = New Dalneza.cLabel()
        Me.Perf = New System.Windows.Forms.PictureBox()
        Me.Qual = New System.Windows.Forms.PictureBox()
        Me.DebitVideoTrackBar = New Dalneza.gTrackBar()
        Me.BtnPanel = New System.Windows.Forms.Panel()
        Me.Photo = New System.Windows.Forms.PictureBox()
        Me.PlayVid = New System.Windows.Forms.PictureBox()
        Me.RecVid = New System.Windows.Forms.PictureBox()
        Me.CommandeTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuEtoile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.IdentifiantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MettreÀJourToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepuisInternetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepuisUnFichierToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupprimerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoconnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SauverLétatActuelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitairesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurerLeRouteurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViaUpnpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManuellementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EtatDeLaConnectionDistanteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfficherLaConfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagnosticRéseauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiseÀJourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriseEnMainÀDistanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManuelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MettreÀJourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NouvelIdentifiantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupprimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSystemWatch = New System.IO.FileSystemWatcher()
        Me.Controleur = New System.Windows.Forms.Panel()
        Me.Flip_Btn = New System.Windows.Forms.PictureBox()
        Me.Diag_btn = New System.Windows.Forms.PictureBox()
        Me.myportbrowser = New System.Windows.Forms.WebBrowser()
        Me.SoundObject = New AxAXISMEDIACONTROLLib.AxAxisMediaControl()
        Me.MenuEtoile = New System.Windows.Forms.PictureBox()
        Me.VersionLabel = New Dalneza.cLabel()
        Me.IdentifiantProgress = New System.Windows.Forms.PictureBox()
        Me.Relais1Btn = New System.Windows.Forms.PictureBox()
        Me.OpenCloseController = New System.Windows.Forms.PictureBox()
        Me.CamZone = New System.Windows.Forms.Panel()
        Me.CamContainer = New System.Windows.Forms.Panel()
        Me.Relais2Btn = New System.Windows.Forms.PictureBox()
        Me.RailGaucheBtn = New System.Windows.Forms.PictureBox()
        Me.RailDroiteBtn = New System.Windows.Forms.PictureBox()
        Me.RailStopBtn = New System.Windows.Forms.PictureBox()
        Me.HautGaucheBtn = New System.Windows.Forms.PictureBox()
        Me.GaucheBtn = New System.Windows.Forms.PictureBox()
        Me.BasGaucheBtn = New System.Windows.Forms.PictureBox()
        Me.HautDroiteBtn = New System.Windows.Forms.PictureBox()
        Me.DroiteBtn = New System.Windows.Forms.PictureBox()
        Me.BasDroiteBtn = New System.Windows.Forms.PictureBox()
        Me.BasBtn = New System.Windows.Forms.PictureBox()
        Me.ZmoinsBtn = New System.Windows.Forms.PictureBox()
        Me.ZplusBtn = New System.Windows.Forms.PictureBox()
        Me.HautBtn = New System.Windows.Forms.PictureBox()
        Me.ParlerBtn = New System.Windows.Forms.PictureBox()
        Me.AutoBtn = New System.Windows.Forms.PictureBox()
        Me.AmpouleBtn = New System.Windows.Forms.PictureBox()
        Me.SlideRight = New System.Windows.Forms.PictureBox()
        Me.SlideLeft = New System.Windows.Forms.PictureBox()
        Me.VideoPanel = New System.Windows.Forms.Panel()
        Me.CrossD = New System.Windows.Forms.PictureBox()
        Me.CrossC = New System.Windows.Forms.PictureBox()
        Me.AxisServPipContainer = New System.Windows.Forms.Panel()
        Me.AxisServPip = New AxAXISMEDIACONTROLLib.AxAxisMediaControl()
        Me.Mic = New System.Windows.Forms.PictureBox()
        Me.Sound = New System.Windows.Forms.PictureBox()
        Me.CrossB = New System.Windows.Forms.PictureBox()
        Me.CrossA = New System.Windows.Forms.PictureBox()
        Me.VolumeMicTrackBar = New Dalneza.gTrackBar()
        Me.VolumeTrackBar = New Dalneza.gTrackBar()
        Me.AxisContainer = New System.Windows.Forms.Panel()
        Me.AxisServ = New AxAXISMEDIACONTROLLib.AxAxisMediaControl()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepuisUnFichierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LumAuto = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EclairageAutoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayContext = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LireUnEnregistrementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfficherUnePhotoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RatioLock_Btn = New System.Windows.Forms.PictureBox()
        Me.MaximizeButton = New System.Windows.Forms.PictureBox()
        Me.PlayerPanel.SuspendLayout()
        CType(Me.Perf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Qual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BtnPanel.SuspendLayout()
        CType(Me.Photo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlayVid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecVid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuEtoile.SuspendLayout()
        CType(Me.FileSystemWatch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Controleur.SuspendLayout()
        CType(Me.Flip_Btn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Diag_btn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SoundObject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuEtoile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IdentifiantProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Relais1Btn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OpenCloseController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CamZone.SuspendLayout()
        CType(Me.Relais2Btn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RailGaucheBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RailDroiteBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RailStopBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HautGaucheBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GaucheBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BasGaucheBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HautDroiteBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DroiteBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BasDroiteBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BasBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZmoinsBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZplusBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HautBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParlerBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AutoBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmpouleBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SlideRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SlideLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VideoPanel.SuspendLayout()
        CType(Me.CrossD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CrossC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AxisServPipContainer.SuspendLayout()
        CType(Me.AxisServPip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CrossB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CrossA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AxisContainer.SuspendLayout()
        CType(Me.AxisServ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LumAuto.SuspendLayout()
        Me.PlayContext.SuspendLayout()
        CType(Me.RatioLock_Btn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaximizeButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PlayerPanel
        '
        Me.PlayerPanel.Controls.Add(Me.QualInfo)
        Me.PlayerPanel.Controls.Add(Me.Perf)
        Me.PlayerPanel.Controls.Add(Me.Qual)
        Me.PlayerPanel.Controls.Add(Me.DebitVideoTrackBar)
        Me.PlayerPanel.Controls.Add(Me.BtnPanel)
        Me.PlayerPanel.Location = New System.Drawing.Point(0, 416)
        Me.PlayerPanel.Name = "PlayerPanel"
        Me.PlayerPanel.Size = New System.Drawing.Size(539, 28)
        Me.PlayerPanel.TabIndex = 2
        '
        'QualInfo
        '
        Me.QualInfo.AutoSize = True
        Me.QualInfo.Location = New System.Drawing.Point(186, 8)
        Me.QualInfo.Name = "QualInfo"
        Me.QualInfo.Size = New System.Drawing.Size(46, 13)
        Me.QualInfo.TabIndex = 28
        Me.QualInfo.Text = "CLabel1"
        Me.QualInfo.Visible = False
        '
        'Perf
        '
        Me.Perf.BackColor = System.Drawing.Color.Black
        Me.Perf.Image = My.Resources.Resources.perf
        Me.Perf.Location = New System.Drawing.Point(9, 0)
        Me.Perf.Name = "Perf"
        Me.Perf.Size = New System.Drawing.Size(30, 27)
        Me.Perf.TabIndex = 20
        Me.Perf.TabStop = False
        Me.Perf.Visible = False
        '
        'Qual
        '
        Me.Qual.BackColor = System.Drawing.Color.Black
        Me.Qual.Image = My.Resources.Resources.qual
        Me.Qual.Location = New System.Drawing.Point(150, 0)
        Me.Qual.Name = "Qual"
        Me.Qual.Size = New System.Drawing.Size(30, 27)
        Me.Qual.TabIndex = 31
        Me.Qual.TabStop = False
        Me.Qual.Visible = False
        '
        'DebitVideoTrackBar
        '
        Me.DebitVideoTrackBar.AButColorA = System.Drawing.Color.Transparent
        Me.DebitVideoTrackBar.AButColorB = System.Drawing.Color.Transparent
        Me.DebitVideoTrackBar.AButColorBorder = System.Drawing.Color.Transparent
        Me.DebitVideoTrackBar.ArrowColorDown = System.Drawing.Color.Black
        Me.DebitVideoTrackBar.ArrowColorHover = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DebitVideoTrackBar.ArrowColorUp = System.Drawing.Color.Black
        Me.DebitVideoTrackBar.BackColor = System.Drawing.Color.Transparent
        Me.DebitVideoTrackBar.BackgroundImage = My.Resources.Resources.fondperfqual
        Me.DebitVideoTrackBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DebitVideoTrackBar.BorderColor = System.Drawing.Color.Transparent
        Me.DebitVideoTrackBar.BorderShow = False
        Me.DebitVideoTrackBar.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.DebitVideoTrackBar.BrushStyle = Dalneza.gTrackBar.eBrushStyle.Linear2
        Me.DebitVideoTrackBar.ChangeLarge = 512
        Me.DebitVideoTrackBar.ChangeSmall = 64
        Me.DebitVideoTrackBar.ColorDown = System.Drawing.Color.SkyBlue
        Me.DebitVideoTrackBar.ColorDownBorder = System.Drawing.Color.DimGray
        Me.DebitVideoTrackBar.ColorDownHiLt = System.Drawing.Color.White
        Me.DebitVideoTrackBar.ColorHover = System.Drawing.Color.WhiteSmoke
        Me.DebitVideoTrackBar.ColorHoverBorder = System.Drawing.Color.Silver
        Me.DebitVideoTrackBar.ColorHoverHiLt = System.Drawing.Color.LightGray
        Me.DebitVideoTrackBar.ColorUp = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DebitVideoTrackBar.ColorUpBorder = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DebitVideoTrackBar.ColorUpHiLt = System.Drawing.Color.White
        Me.DebitVideoTrackBar.FloatValue = False
        Me.DebitVideoTrackBar.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.DebitVideoTrackBar.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.DebitVideoTrackBar.Label = ""
        Me.DebitVideoTrackBar.LabelAlighnment = System.Drawing.StringAlignment.Far
        Me.DebitVideoTrackBar.LabelColor = System.Drawing.Color.MediumBlue
        Me.DebitVideoTrackBar.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.DebitVideoTrackBar.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.DebitVideoTrackBar.LabelShow = False
        Me.DebitVideoTrackBar.Location = New System.Drawing.Point(38, 4)
        Me.DebitVideoTrackBar.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DebitVideoTrackBar.MaxValue = 4096
        Me.DebitVideoTrackBar.MinValue = 32
        Me.DebitVideoTrackBar.Name = "DebitVideoTrackBar"
        Me.DebitVideoTrackBar.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.DebitVideoTrackBar.ShowFocus = False
        Me.DebitVideoTrackBar.Size = New System.Drawing.Size(115, 20)
        Me.DebitVideoTrackBar.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Square
        Me.DebitVideoTrackBar.SliderCapStart = System.Drawing.Drawing2D.LineCap.Square
        Me.DebitVideoTrackBar.SliderColorHigh = System.Drawing.Color.Black
        Me.DebitVideoTrackBar.SliderColorLow = System.Drawing.Color.DimGray
        Me.DebitVideoTrackBar.SliderFocalPt = CType(resources.GetObject("DebitVideoTrackBar.SliderFocalPt"), System.Drawing.PointF)
        Me.DebitVideoTrackBar.SliderHighlightPt = CType(resources.GetObject("DebitVideoTrackBar.SliderHighlightPt"), System.Drawing.PointF)
        Me.DebitVideoTrackBar.SliderShape = Dalneza.gTrackBar.eShape.Rectangle
        Me.DebitVideoTrackBar.SliderSize = New System.Drawing.Size(6, 18)
        Me.DebitVideoTrackBar.SliderWidth = 2
        Me.DebitVideoTrackBar.TabIndex = 30
        Me.DebitVideoTrackBar.TabStop = False
        Me.DebitVideoTrackBar.TickColor = System.Drawing.Color.Black
        Me.DebitVideoTrackBar.TickInterval = 256
        Me.DebitVideoTrackBar.TickType = Dalneza.gTrackBar.eTickType.Middle
        Me.DebitVideoTrackBar.TickWidth = 5
        Me.DebitVideoTrackBar.UpDownAutoWidth = False
        Me.DebitVideoTrackBar.UpDownWidth = 16
        Me.DebitVideoTrackBar.Value = 50
        Me.DebitVideoTrackBar.ValueBox = Dalneza.gTrackBar.eValueBox.None
        Me.DebitVideoTrackBar.ValueBoxBackColor = System.Drawing.Color.White
        Me.DebitVideoTrackBar.ValueBoxBorder = System.Drawing.Color.MediumBlue
        Me.DebitVideoTrackBar.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!)
        Me.DebitVideoTrackBar.ValueBoxFontColor = System.Drawing.Color.MediumBlue
        Me.DebitVideoTrackBar.ValueBoxShape = Dalneza.gTrackBar.eShape.Rectangle
        Me.DebitVideoTrackBar.ValueBoxSize = New System.Drawing.Size(30, 20)
        Me.DebitVideoTrackBar.Visible = False
        '
        'BtnPanel
        '
        Me.BtnPanel.Controls.Add(Me.Photo)
        Me.BtnPanel.Controls.Add(Me.PlayVid)
        Me.BtnPanel.Controls.Add(Me.RecVid)
        Me.BtnPanel.Location = New System.Drawing.Point(218, 1)
        Me.BtnPanel.Name = "BtnPanel"
        Me.BtnPanel.Size = New System.Drawing.Size(251, 28)
        Me.BtnPanel.TabIndex = 29
        '
        'Photo
        '
        Me.Photo.BackColor = System.Drawing.Color.Black
        Me.Photo.Image = My.Resources.Resources.photo
        Me.Photo.Location = New System.Drawing.Point(188, -1)
        Me.Photo.Name = "Photo"
        Me.Photo.Size = New System.Drawing.Size(57, 27)
        Me.Photo.TabIndex = 27
        Me.Photo.TabStop = False
        '
        'PlayVid
        '
        Me.PlayVid.BackColor = System.Drawing.Color.Black
        Me.PlayVid.Image = My.Resources.Resources.play
        Me.PlayVid.Location = New System.Drawing.Point(74, -1)
        Me.PlayVid.Name = "PlayVid"
        Me.PlayVid.Size = New System.Drawing.Size(57, 27)
        Me.PlayVid.TabIndex = 25
        Me.PlayVid.TabStop = False
        '
        'RecVid
        '
        Me.RecVid.BackColor = System.Drawing.Color.Black
        Me.RecVid.Image = My.Resources.Resources.rec
        Me.RecVid.Location = New System.Drawing.Point(131, -1)
        Me.RecVid.Name = "RecVid"
        Me.RecVid.Size = New System.Drawing.Size(57, 27)
        Me.RecVid.TabIndex = 26
        Me.RecVid.TabStop = False
        '
        'CommandeTip
        '
        Me.CommandeTip.AutomaticDelay = 0
        Me.CommandeTip.AutoPopDelay = 2000
        Me.CommandeTip.BackColor = System.Drawing.Color.White
        Me.CommandeTip.ForeColor = System.Drawing.Color.Black
        Me.CommandeTip.InitialDelay = 2000
        Me.CommandeTip.ReshowDelay = 2000
        Me.CommandeTip.UseAnimation = False
        Me.CommandeTip.UseFading = False
        '
        'ContextMenuEtoile
        '
        Me.ContextMenuEtoile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IdentifiantToolStripMenuItem, Me.AutoconnectToolStripMenuItem, Me.UtilitairesToolStripMenuItem, Me.PriseEnMainÀDistanceToolStripMenuItem, Me.ConfigurationToolStripMenuItem, Me.AideToolStripMenuItem, Me.QuitterToolStripMenuItem})
        Me.ContextMenuEtoile.Name = "ContextMenuEtoile"
        Me.ContextMenuEtoile.Size = New System.Drawing.Size(202, 158)
        '
        'IdentifiantToolStripMenuItem
        '
        Me.IdentifiantToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MettreÀJourToolStripMenuItem1, Me.DepuisInternetToolStripMenuItem1, Me.DepuisUnFichierToolStripMenuItem1, Me.SupprimerToolStripMenuItem1})
        Me.IdentifiantToolStripMenuItem.Name = "IdentifiantToolStripMenuItem"
        Me.IdentifiantToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.IdentifiantToolStripMenuItem.Text = "Identifiant"
        '
        'MettreÀJourToolStripMenuItem1
        '
        Me.MettreÀJourToolStripMenuItem1.Name = "MettreÀJourToolStripMenuItem1"
        Me.MettreÀJourToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.MettreÀJourToolStripMenuItem1.Text = "Mettre à jour"
        '
        'DepuisInternetToolStripMenuItem1
        '
        Me.DepuisInternetToolStripMenuItem1.Name = "DepuisInternetToolStripMenuItem1"
        Me.DepuisInternetToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.DepuisInternetToolStripMenuItem1.Text = "Depuis Internet..."
        '
        'DepuisUnFichierToolStripMenuItem1
        '
        Me.DepuisUnFichierToolStripMenuItem1.Name = "DepuisUnFichierToolStripMenuItem1"
        Me.DepuisUnFichierToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.DepuisUnFichierToolStripMenuItem1.Text = "Depuis un fichier..."
        '
        'SupprimerToolStripMenuItem1
        '
        Me.SupprimerToolStripMenuItem1.Name = "SupprimerToolStripMenuItem1"
        Me.SupprimerToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.SupprimerToolStripMenuItem1.Text = "Supprimer"
        '
        'AutoconnectToolStripMenuItem
        '
        Me.AutoconnectToolStripMenuItem.CheckOnClick = False
        Me.AutoconnectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SauverLétatActuelToolStripMenuItem})
        Me.AutoconnectToolStripMenuItem.Name = "AutoconnectToolStripMenuItem"
        Me.AutoconnectToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AutoconnectToolStripMenuItem.Text = "Autoconnect"
        '
        'SauverLétatActuelToolStripMenuItem
        '
        Me.SauverLétatActuelToolStripMenuItem.Name = "SauverLétatActuelToolStripMenuItem"
        Me.SauverLétatActuelToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.SauverLétatActuelToolStripMenuItem.Text = "Sauver l'état actuel"
        '
        'UtilitairesToolStripMenuItem
        '
        Me.UtilitairesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurerLeRouteurToolStripMenuItem, Me.AfficherLaConfToolStripMenuItem, Me.DiagnosticRéseauToolStripMenuItem, Me.MiseÀJourToolStripMenuItem})
        Me.UtilitairesToolStripMenuItem.Name = "UtilitairesToolStripMenuItem"
        Me.UtilitairesToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.UtilitairesToolStripMenuItem.Text = "Utilitaires"
        '
        'ConfigurerLeRouteurToolStripMenuItem
        '
        Me.ConfigurerLeRouteurToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViaUpnpToolStripMenuItem, Me.ManuellementToolStripMenuItem, Me.EtatDeLaConnectionDistanteToolStripMenuItem})
        Me.ConfigurerLeRouteurToolStripMenuItem.Name = "ConfigurerLeRouteurToolStripMenuItem"
        Me.ConfigurerLeRouteurToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ConfigurerLeRouteurToolStripMenuItem.Text = "Configurer le routeur"
        '
        'ViaUpnpToolStripMenuItem
        '
        Me.ViaUpnpToolStripMenuItem.Name = "ViaUpnpToolStripMenuItem"
        Me.ViaUpnpToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ViaUpnpToolStripMenuItem.Text = "Via Upnp"
        '
        'ManuellementToolStripMenuItem
        '
        Me.ManuellementToolStripMenuItem.Name = "ManuellementToolStripMenuItem"
        Me.ManuellementToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ManuellementToolStripMenuItem.Text = "Manuellement"
        '
        'EtatDeLaConnectionDistanteToolStripMenuItem
        '
        Me.EtatDeLaConnectionDistanteToolStripMenuItem.Name = "EtatDeLaConnectionDistanteToolStripMenuItem"
        Me.EtatDeLaConnectionDistanteToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.EtatDeLaConnectionDistanteToolStripMenuItem.Text = "Etat de la connection distante"
        '
        'AfficherLaConfToolStripMenuItem
        '
        Me.AfficherLaConfToolStripMenuItem.Name = "AfficherLaConfToolStripMenuItem"
        Me.AfficherLaConfToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.AfficherLaConfToolStripMenuItem.Text = "Editer la conf"
        '
        'DiagnosticRéseauToolStripMenuItem
        '
        Me.DiagnosticRéseauToolStripMenuItem.Name = "DiagnosticRéseauToolStripMenuItem"
        Me.DiagnosticRéseauToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DiagnosticRéseauToolStripMenuItem.Text = "Diagnostic réseau"
        '
        'MiseÀJourToolStripMenuItem
        '
        Me.MiseÀJourToolStripMenuItem.Name = "MiseÀJourToolStripMenuItem"
        Me.MiseÀJourToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.MiseÀJourToolStripMenuItem.Text = "Mise à jour Dalneza"
        '
        'PriseEnMainÀDistanceToolStripMenuItem
        '
        Me.PriseEnMainÀDistanceToolStripMenuItem.Name = "PriseEnMainÀDistanceToolStripMenuItem"
        Me.PriseEnMainÀDistanceToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.PriseEnMainÀDistanceToolStripMenuItem.Text = "Prise en main à distance"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'AideToolStripMenuItem
        '
        Me.AideToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManuelToolStripMenuItem, Me.SupportToolStripMenuItem})
        Me.AideToolStripMenuItem.Name = "AideToolStripMenuItem"
        Me.AideToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AideToolStripMenuItem.Text = "Aide"
        '
        'ManuelToolStripMenuItem
        '
        Me.ManuelToolStripMenuItem.Name = "ManuelToolStripMenuItem"
        Me.ManuelToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.ManuelToolStripMenuItem.Text = "Manuel"
        '
        'SupportToolStripMenuItem
        '
        Me.SupportToolStripMenuItem.Name = "SupportToolStripMenuItem"
        Me.SupportToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.SupportToolStripMenuItem.Text = "Support"
        '
        'QuitterToolStripMenuItem
        '
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.QuitterToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.QuitterToolStripMenuItem.Text = "Quitter"
        '
        'MettreÀJourToolStripMenuItem
        '
        Me.MettreÀJourToolStripMenuItem.Name = "MettreÀJourToolStripMenuItem"
        Me.MettreÀJourToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.MettreÀJourToolStripMenuItem.Text = "Mettre à jour"
        '
        'NouvelIdentifiantToolStripMenuItem
        '
        Me.NouvelIdentifiantToolStripMenuItem.Name = "NouvelIdentifiantToolStripMenuItem"
        Me.NouvelIdentifiantToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.NouvelIdentifiantToolStripMenuItem.Text = "Depuis Internet"
        '
        'SupprimerToolStripMenuItem
        '
        Me.SupprimerToolStripMenuItem.Name = "SupprimerToolStripMenuItem"
        Me.SupprimerToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.SupprimerToolStripMenuItem.Text = "Supprimer"
        '
        'FileSystemWatch
        '
        Me.FileSystemWatch.EnableRaisingEvents = True
        Me.FileSystemWatch.Filter = "*.in5"
        Me.FileSystemWatch.NotifyFilter = CType((System.IO.NotifyFilters.FileName Or System.IO.NotifyFilters.LastWrite), System.IO.NotifyFilters)
        Me.FileSystemWatch.SynchronizingObject = Me.Controleur
        '
        'Controleur
        '
        Me.Controleur.BackgroundImage = My.Resources.Resources.fondcontroleur
        Me.Controleur.Controls.Add(Me.Flip_Btn)
        Me.Controleur.Controls.Add(Me.Diag_btn)
        Me.Controleur.Controls.Add(Me.myportbrowser)
        Me.Controleur.Controls.Add(Me.SoundObject)
        Me.Controleur.Controls.Add(Me.MenuEtoile)
        Me.Controleur.Controls.Add(Me.VersionLabel)
        Me.Controleur.Controls.Add(Me.IdentifiantProgress)
        Me.Controleur.Controls.Add(Me.Relais1Btn)
        Me.Controleur.Controls.Add(Me.OpenCloseController)
        Me.Controleur.Controls.Add(Me.CamZone)
        Me.Controleur.Controls.Add(Me.Relais2Btn)
        Me.Controleur.Controls.Add(Me.RailGaucheBtn)
        Me.Controleur.Controls.Add(Me.RailDroiteBtn)
        Me.Controleur.Controls.Add(Me.RailStopBtn)
        Me.Controleur.Controls.Add(Me.HautGaucheBtn)
        Me.Controleur.Controls.Add(Me.GaucheBtn)
        Me.Controleur.Controls.Add(Me.BasGaucheBtn)
        Me.Controleur.Controls.Add(Me.HautDroiteBtn)
        Me.Controleur.Controls.Add(Me.DroiteBtn)
        Me.Controleur.Controls.Add(Me.BasDroiteBtn)
        Me.Controleur.Controls.Add(Me.BasBtn)
        Me.Controleur.Controls.Add(Me.ZmoinsBtn)
        Me.Controleur.Controls.Add(Me.ZplusBtn)
        Me.Controleur.Controls.Add(Me.HautBtn)
        Me.Controleur.Controls.Add(Me.ParlerBtn)
        Me.Controleur.Controls.Add(Me.AutoBtn)
        Me.Controleur.Controls.Add(Me.AmpouleBtn)
        Me.Controleur.Controls.Add(Me.SlideRight)
        Me.Controleur.Controls.Add(Me.SlideLeft)
        Me.Controleur.Location = New System.Drawing.Point(545, 0)
        Me.Controleur.Name = "Controleur"
        Me.Controleur.Size = New System.Drawing.Size(249, 443)
        Me.Controleur.TabIndex = 0
        '
        'Flip_Btn
        '
        Me.Flip_Btn.BackColor = System.Drawing.Color.Black
        Me.Flip_Btn.Image = My.Resources.Resources.flip
        Me.Flip_Btn.Location = New System.Drawing.Point(217, 355)
        Me.Flip_Btn.Name = "Flip_Btn"
        Me.Flip_Btn.Size = New System.Drawing.Size(30, 29)
        Me.Flip_Btn.TabIndex = 12
        Me.Flip_Btn.TabStop = False
        Me.Flip_Btn.Visible = False
        '
        'Diag_btn
        '
        Me.Diag_btn.BackColor = System.Drawing.Color.Black
        Me.Diag_btn.Image = My.Resources.Resources.diag
        Me.Diag_btn.Location = New System.Drawing.Point(178, 343)
        Me.Diag_btn.Name = "Diag_btn"
        Me.Diag_btn.Size = New System.Drawing.Size(31, 32)
        Me.Diag_btn.TabIndex = 33
        Me.Diag_btn.TabStop = False
        '
        'myportbrowser
        '
        Me.myportbrowser.Location = New System.Drawing.Point(171, 348)
        Me.myportbrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.myportbrowser.Name = "myportbrowser"
        Me.myportbrowser.Size = New System.Drawing.Size(75, 20)
        Me.myportbrowser.TabIndex = 14
        Me.myportbrowser.Visible = False
        '
        'SoundObject
        '
        Me.SoundObject.Enabled = True
        Me.SoundObject.Location = New System.Drawing.Point(12, 391)
        Me.SoundObject.Name = "SoundObject"
        Me.SoundObject.OcxState = CType(resources.GetObject("SoundObject.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SoundObject.Size = New System.Drawing.Size(192, 192)
        Me.SoundObject.TabIndex = 32
        Me.SoundObject.TabStop = False
        Me.SoundObject.Visible = False
        '
        'MenuEtoile
        '
        Me.MenuEtoile.Image = My.Resources.Resources.menustar
        Me.MenuEtoile.Location = New System.Drawing.Point(212, 9)
        Me.MenuEtoile.Name = "MenuEtoile"
        Me.MenuEtoile.Size = New System.Drawing.Size(28, 28)
        Me.MenuEtoile.TabIndex = 30
        Me.MenuEtoile.TabStop = False
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.Location = New System.Drawing.Point(40, 427)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(0, 13)
        Me.VersionLabel.TabIndex = 29
        '
        'IdentifiantProgress
        '
        Me.IdentifiantProgress.Location = New System.Drawing.Point(7, 9)
        Me.IdentifiantProgress.Name = "IdentifiantProgress"
        Me.IdentifiantProgress.Size = New System.Drawing.Size(202, 28)
        Me.IdentifiantProgress.TabIndex = 4
        Me.IdentifiantProgress.TabStop = False
        '
        'Relais1Btn
        '
        Me.Relais1Btn.BackColor = System.Drawing.Color.Black
        Me.Relais1Btn.Image = My.Resources.Resources.r1
        Me.Relais1Btn.Location = New System.Drawing.Point(37, 335)
        Me.Relais1Btn.Name = "Relais1Btn"
        Me.Relais1Btn.Size = New System.Drawing.Size(60, 45)
        Me.Relais1Btn.TabIndex = 22
        Me.Relais1Btn.TabStop = False
        '
        'OpenCloseController
        '
        Me.OpenCloseController.BackColor = System.Drawing.Color.Black
        Me.OpenCloseController.Image = My.Resources.Resources.openclosectrl
        Me.OpenCloseController.Location = New System.Drawing.Point(1, 343)
        Me.OpenCloseController.Name = "OpenCloseController"
        Me.OpenCloseController.Size = New System.Drawing.Size(42, 42)
        Me.OpenCloseController.TabIndex = 29
        Me.OpenCloseController.TabStop = False
        '
        'CamZone
        '
        Me.CamZone.BackColor = System.Drawing.Color.Black
        Me.CamZone.Controls.Add(Me.CamContainer)
        Me.CamZone.ForeColor = System.Drawing.Color.Black
        Me.CamZone.Location = New System.Drawing.Point(15, 45)
        Me.CamZone.Margin = New System.Windows.Forms.Padding(0)
        Me.CamZone.Name = "CamZone"
        Me.CamZone.Size = New System.Drawing.Size(218, 60)
        Me.CamZone.TabIndex = 26
        '
        'CamContainer
        '
        Me.CamContainer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CamContainer.BackColor = System.Drawing.Color.Black
        Me.CamContainer.ForeColor = System.Drawing.Color.Black
        Me.CamContainer.Location = New System.Drawing.Point(0, 0)
        Me.CamContainer.Margin = New System.Windows.Forms.Padding(0)
        Me.CamContainer.Name = "CamContainer"
        Me.CamContainer.Size = New System.Drawing.Size(220, 60)
        Me.CamContainer.TabIndex = 27
        '
        'Relais2Btn
        '
        Me.Relais2Btn.BackColor = System.Drawing.Color.Black
        Me.Relais2Btn.Image = My.Resources.Resources.r2
        Me.Relais2Btn.Location = New System.Drawing.Point(97, 335)
        Me.Relais2Btn.Name = "Relais2Btn"
        Me.Relais2Btn.Size = New System.Drawing.Size(60, 45)
        Me.Relais2Btn.TabIndex = 23
        Me.Relais2Btn.TabStop = False
        '
        'RailGaucheBtn
        '
        Me.RailGaucheBtn.BackColor = System.Drawing.Color.Black
        Me.RailGaucheBtn.Image = My.Resources.Resources.railgauche
        Me.RailGaucheBtn.Location = New System.Drawing.Point(12, 278)
        Me.RailGaucheBtn.Name = "RailGaucheBtn"
        Me.RailGaucheBtn.Size = New System.Drawing.Size(63, 57)
        Me.RailGaucheBtn.TabIndex = 21
        Me.RailGaucheBtn.TabStop = False
        '
        'RailDroiteBtn
        '
        Me.RailDroiteBtn.BackColor = System.Drawing.Color.Black
        Me.RailDroiteBtn.Image = My.Resources.Resources.raildroite
        Me.RailDroiteBtn.Location = New System.Drawing.Point(119, 278)
        Me.RailDroiteBtn.Name = "RailDroiteBtn"
        Me.RailDroiteBtn.Size = New System.Drawing.Size(63, 57)
        Me.RailDroiteBtn.TabIndex = 20
        Me.RailDroiteBtn.TabStop = False
        '
        'RailStopBtn
        '
        Me.RailStopBtn.BackColor = System.Drawing.Color.Black
        Me.RailStopBtn.Image = My.Resources.Resources.railstop
        Me.RailStopBtn.Location = New System.Drawing.Point(75, 278)
        Me.RailStopBtn.Name = "RailStopBtn"
        Me.RailStopBtn.Size = New System.Drawing.Size(44, 57)
        Me.RailStopBtn.TabIndex = 19
        Me.RailStopBtn.TabStop = False
        '
        'HautGaucheBtn
        '
        Me.HautGaucheBtn.BackColor = System.Drawing.Color.Black
        Me.HautGaucheBtn.Image = My.Resources.Resources.diag_haut_gauche
        Me.HautGaucheBtn.Location = New System.Drawing.Point(12, 113)
        Me.HautGaucheBtn.Name = "HautGaucheBtn"
        Me.HautGaucheBtn.Size = New System.Drawing.Size(49, 47)
        Me.HautGaucheBtn.TabIndex = 18
        Me.HautGaucheBtn.TabStop = False
        '
        'GaucheBtn
        '
        Me.GaucheBtn.BackColor = System.Drawing.Color.Black
        Me.GaucheBtn.Image = My.Resources.Resources.gauche
        Me.GaucheBtn.Location = New System.Drawing.Point(12, 160)
        Me.GaucheBtn.Name = "GaucheBtn"
        Me.GaucheBtn.Size = New System.Drawing.Size(49, 74)
        Me.GaucheBtn.TabIndex = 17
        Me.GaucheBtn.TabStop = False
        '
        'BasGaucheBtn
        '
        Me.BasGaucheBtn.BackColor = System.Drawing.Color.Black
        Me.BasGaucheBtn.Image = My.Resources.Resources.diag_bas_gauche
        Me.BasGaucheBtn.Location = New System.Drawing.Point(12, 234)
        Me.BasGaucheBtn.Name = "BasGaucheBtn"
        Me.BasGaucheBtn.Size = New System.Drawing.Size(49, 44)
        Me.BasGaucheBtn.TabIndex = 16
        Me.BasGaucheBtn.TabStop = False
        '
        'HautDroiteBtn
        '
        Me.HautDroiteBtn.BackColor = System.Drawing.Color.Black
        Me.HautDroiteBtn.Image = My.Resources.Resources.diag_haut_droite
        Me.HautDroiteBtn.Location = New System.Drawing.Point(131, 113)
        Me.HautDroiteBtn.Name = "HautDroiteBtn"
        Me.HautDroiteBtn.Size = New System.Drawing.Size(50, 47)
        Me.HautDroiteBtn.TabIndex = 15
        Me.HautDroiteBtn.TabStop = False
        '
        'DroiteBtn
        '
        Me.DroiteBtn.BackColor = System.Drawing.Color.Black
        Me.DroiteBtn.Image = My.Resources.Resources.droite
        Me.DroiteBtn.Location = New System.Drawing.Point(131, 160)
        Me.DroiteBtn.Name = "DroiteBtn"
        Me.DroiteBtn.Size = New System.Drawing.Size(50, 74)
        Me.DroiteBtn.TabIndex = 14
        Me.DroiteBtn.TabStop = False
        '
        'BasDroiteBtn
        '
        Me.BasDroiteBtn.BackColor = System.Drawing.Color.Black
        Me.BasDroiteBtn.Image = My.Resources.Resources.diag_bas_droite
        Me.BasDroiteBtn.Location = New System.Drawing.Point(131, 234)
        Me.BasDroiteBtn.Name = "BasDroiteBtn"
        Me.BasDroiteBtn.Size = New System.Drawing.Size(50, 44)
        Me.BasDroiteBtn.TabIndex = 13
        Me.BasDroiteBtn.TabStop = False
        '
        'BasBtn
        '
        Me.BasBtn.BackColor = System.Drawing.Color.Black
        Me.BasBtn.Image = My.Resources.Resources.bas
        Me.BasBtn.Location = New System.Drawing.Point(61, 240)
        Me.BasBtn.Name = "BasBtn"
        Me.BasBtn.Size = New System.Drawing.Size(70, 38)
        Me.BasBtn.TabIndex = 12
        Me.BasBtn.TabStop = False
        '
        'ZmoinsBtn
        '
        Me.ZmoinsBtn.BackColor = System.Drawing.Color.Black
        Me.ZmoinsBtn.Image = My.Resources.Resources.zmoins
        Me.ZmoinsBtn.Location = New System.Drawing.Point(61, 199)
        Me.ZmoinsBtn.Name = "ZmoinsBtn"
        Me.ZmoinsBtn.Size = New System.Drawing.Size(70, 41)
        Me.ZmoinsBtn.TabIndex = 11
        Me.ZmoinsBtn.TabStop = False
        '
        'ZplusBtn
        '
        Me.ZplusBtn.BackColor = System.Drawing.Color.Black
        Me.ZplusBtn.Image = My.Resources.Resources.zplus
        Me.ZplusBtn.Location = New System.Drawing.Point(61, 151)
        Me.ZplusBtn.Name = "ZplusBtn"
        Me.ZplusBtn.Size = New System.Drawing.Size(70, 48)
        Me.ZplusBtn.TabIndex = 10
        Me.ZplusBtn.TabStop = False
        '
        'HautBtn
        '
        Me.HautBtn.BackColor = System.Drawing.Color.Black
        Me.HautBtn.Image = My.Resources.Resources.haut
        Me.HautBtn.Location = New System.Drawing.Point(61, 113)
        Me.HautBtn.Name = "HautBtn"
        Me.HautBtn.Size = New System.Drawing.Size(70, 38)
        Me.HautBtn.TabIndex = 9
        Me.HautBtn.TabStop = False
        '
        'ParlerBtn
        '
        Me.ParlerBtn.BackColor = System.Drawing.Color.Black
        Me.ParlerBtn.Image = My.Resources.Resources.parler
        Me.ParlerBtn.Location = New System.Drawing.Point(181, 278)
        Me.ParlerBtn.Name = "ParlerBtn"
        Me.ParlerBtn.Size = New System.Drawing.Size(57, 57)
        Me.ParlerBtn.TabIndex = 8
        Me.ParlerBtn.TabStop = False
        '
        'AutoBtn
        '
        Me.AutoBtn.BackColor = System.Drawing.Color.Black
        Me.AutoBtn.Image = My.Resources.Resources._auto
        Me.AutoBtn.Location = New System.Drawing.Point(181, 199)
        Me.AutoBtn.Name = "AutoBtn"
        Me.AutoBtn.Size = New System.Drawing.Size(57, 79)
        Me.AutoBtn.TabIndex = 7
        Me.AutoBtn.TabStop = False
        '
        'AmpouleBtn
        '
        Me.AmpouleBtn.BackColor = System.Drawing.Color.Black
        Me.AmpouleBtn.Image = My.Resources.Resources.amp
        Me.AmpouleBtn.Location = New System.Drawing.Point(181, 113)
        Me.AmpouleBtn.Name = "AmpouleBtn"
        Me.AmpouleBtn.Size = New System.Drawing.Size(57, 86)
        Me.AmpouleBtn.TabIndex = 6
        Me.AmpouleBtn.TabStop = False
        '
        'SlideRight
        '
        Me.SlideRight.BackColor = System.Drawing.Color.White
        Me.SlideRight.Image = My.Resources.Resources.flecheD
        Me.SlideRight.Location = New System.Drawing.Point(233, 45)
        Me.SlideRight.Name = "SlideRight"
        Me.SlideRight.Size = New System.Drawing.Size(18, 60)
        Me.SlideRight.TabIndex = 3
        Me.SlideRight.TabStop = False
        '
        'SlideLeft
        '
        Me.SlideLeft.Image = My.Resources.Resources.flecheG
        Me.SlideLeft.Location = New System.Drawing.Point(0, 45)
        Me.SlideLeft.Name = "SlideLeft"
        Me.SlideLeft.Size = New System.Drawing.Size(15, 60)
        Me.SlideLeft.TabIndex = 2
        Me.SlideLeft.TabStop = False
        '
        'VideoPanel
        '
        Me.VideoPanel.BackColor = System.Drawing.Color.Black
        Me.VideoPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VideoPanel.Controls.Add(Me.CrossD)
        Me.VideoPanel.Controls.Add(Me.CrossC)
        Me.VideoPanel.Controls.Add(Me.AxisServPipContainer)
        Me.VideoPanel.Controls.Add(Me.Mic)
        Me.VideoPanel.Controls.Add(Me.Sound)
        Me.VideoPanel.Controls.Add(Me.CrossB)
        Me.VideoPanel.Controls.Add(Me.CrossA)
        Me.VideoPanel.Controls.Add(Me.VolumeMicTrackBar)
        Me.VideoPanel.Controls.Add(Me.VolumeTrackBar)
        Me.VideoPanel.Controls.Add(Me.AxisContainer)
        Me.VideoPanel.Location = New System.Drawing.Point(0, 0)
        Me.VideoPanel.Name = "VideoPanel"
        Me.VideoPanel.Size = New System.Drawing.Size(539, 398)
        Me.VideoPanel.TabIndex = 1
        '
        'CrossD
        '
        Me.CrossD.BackgroundImage = My.Resources.Resources.targetgrid
        Me.CrossD.Location = New System.Drawing.Point(239, 137)
        Me.CrossD.Name = "CrossD"
        Me.CrossD.Size = New System.Drawing.Size(20, 2)
        Me.CrossD.TabIndex = 8
        Me.CrossD.TabStop = False
        Me.CrossD.Visible = False
        '
        'CrossC
        '
        Me.CrossC.BackgroundImage = My.Resources.Resources.targetgrid
        Me.CrossC.Location = New System.Drawing.Point(277, 137)
        Me.CrossC.Name = "CrossC"
        Me.CrossC.Size = New System.Drawing.Size(20, 2)
        Me.CrossC.TabIndex = 7
        Me.CrossC.TabStop = False
        Me.CrossC.Visible = False
        '
        'AxisServPipContainer
        '
        Me.AxisServPipContainer.Controls.Add(Me.AxisServPip)
        Me.AxisServPipContainer.Location = New System.Drawing.Point(312, 310)
        Me.AxisServPipContainer.Name = "AxisServPipContainer"
        Me.AxisServPipContainer.Size = New System.Drawing.Size(83, 58)
        Me.AxisServPipContainer.TabIndex = 13
        '
        'AxisServPip
        '
        Me.AxisServPip.Enabled = True
        Me.AxisServPip.Location = New System.Drawing.Point(14, 13)
        Me.AxisServPip.Name = "AxisServPip"
        Me.AxisServPip.OcxState = CType(resources.GetObject("AxisServPip.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxisServPip.Size = New System.Drawing.Size(192, 192)
        Me.AxisServPip.TabIndex = 11
        Me.AxisServPip.TabStop = False
        Me.AxisServPip.Visible = False
        '
        'Mic
        '
        Me.Mic.BackColor = System.Drawing.Color.Black
        Me.Mic.Image = My.Resources.Resources.mic
        Me.Mic.Location = New System.Drawing.Point(504, 179)
        Me.Mic.Name = "Mic"
        Me.Mic.Size = New System.Drawing.Size(24, 33)
        Me.Mic.TabIndex = 10
        Me.Mic.TabStop = False
        '
        'Sound
        '
        Me.Sound.BackColor = System.Drawing.Color.Black
        Me.Sound.Image = My.Resources.Resources.sound
        Me.Sound.Location = New System.Drawing.Point(504, 360)
        Me.Sound.Name = "Sound"
        Me.Sound.Size = New System.Drawing.Size(24, 33)
        Me.Sound.TabIndex = 9
        Me.Sound.TabStop = False
        '
        'CrossB
        '
        Me.CrossB.BackgroundImage = My.Resources.Resources.targetgrid
        Me.CrossB.Location = New System.Drawing.Point(267, 145)
        Me.CrossB.Name = "CrossB"
        Me.CrossB.Size = New System.Drawing.Size(2, 20)
        Me.CrossB.TabIndex = 6
        Me.CrossB.TabStop = False
        Me.CrossB.Visible = False
        '
        'CrossA
        '
        Me.CrossA.BackgroundImage = My.Resources.Resources.targetgrid
        Me.CrossA.Location = New System.Drawing.Point(267, 111)
        Me.CrossA.Name = "CrossA"
        Me.CrossA.Size = New System.Drawing.Size(2, 20)
        Me.CrossA.TabIndex = 5
        Me.CrossA.TabStop = False
        Me.CrossA.Visible = False
        '
        'VolumeMicTrackBar
        '
        Me.VolumeMicTrackBar.AButColorA = System.Drawing.Color.Transparent
        Me.VolumeMicTrackBar.AButColorB = System.Drawing.Color.Transparent
        Me.VolumeMicTrackBar.AButColorBorder = System.Drawing.Color.Transparent
        Me.VolumeMicTrackBar.ArrowColorDown = System.Drawing.Color.White
        Me.VolumeMicTrackBar.ArrowColorHover = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.VolumeMicTrackBar.ArrowColorUp = System.Drawing.Color.White
        Me.VolumeMicTrackBar.BackColor = System.Drawing.Color.Black
        Me.VolumeMicTrackBar.BackgroundImage = My.Resources.Resources.grey
        Me.VolumeMicTrackBar.BorderColor = System.Drawing.Color.White
        Me.VolumeMicTrackBar.BorderShow = False
        Me.VolumeMicTrackBar.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.VolumeMicTrackBar.BrushStyle = Dalneza.gTrackBar.eBrushStyle.Linear2
        Me.VolumeMicTrackBar.ChangeLarge = 10
        Me.VolumeMicTrackBar.ChangeSmall = 5
        Me.VolumeMicTrackBar.ColorDown = System.Drawing.Color.Silver
        Me.VolumeMicTrackBar.ColorDownBorder = System.Drawing.Color.DimGray
        Me.VolumeMicTrackBar.ColorDownHiLt = System.Drawing.Color.White
        Me.VolumeMicTrackBar.ColorHover = System.Drawing.Color.WhiteSmoke
        Me.VolumeMicTrackBar.ColorHoverBorder = System.Drawing.Color.Silver
        Me.VolumeMicTrackBar.ColorHoverHiLt = System.Drawing.Color.LightGray
        Me.VolumeMicTrackBar.ColorUp = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.VolumeMicTrackBar.ColorUpBorder = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.VolumeMicTrackBar.ColorUpHiLt = System.Drawing.Color.White
        Me.VolumeMicTrackBar.FloatValue = False
        Me.VolumeMicTrackBar.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.VolumeMicTrackBar.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.VolumeMicTrackBar.Label = ""
        Me.VolumeMicTrackBar.LabelAlighnment = System.Drawing.StringAlignment.Far
        Me.VolumeMicTrackBar.LabelColor = System.Drawing.Color.MediumBlue
        Me.VolumeMicTrackBar.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.VolumeMicTrackBar.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.VolumeMicTrackBar.LabelShow = False
        Me.VolumeMicTrackBar.Location = New System.Drawing.Point(505, 39)
        Me.VolumeMicTrackBar.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.VolumeMicTrackBar.MaxValue = 100
        Me.VolumeMicTrackBar.MinValue = 0
        Me.VolumeMicTrackBar.Name = "VolumeMicTrackBar"
        Me.VolumeMicTrackBar.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VolumeMicTrackBar.ShowFocus = False
        Me.VolumeMicTrackBar.Size = New System.Drawing.Size(23, 140)
        Me.VolumeMicTrackBar.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Square
        Me.VolumeMicTrackBar.SliderCapStart = System.Drawing.Drawing2D.LineCap.Square
        Me.VolumeMicTrackBar.SliderColorHigh = System.Drawing.Color.White
        Me.VolumeMicTrackBar.SliderColorLow = System.Drawing.Color.DimGray
        Me.VolumeMicTrackBar.SliderFocalPt = CType(resources.GetObject("VolumeMicTrackBar.SliderFocalPt"), System.Drawing.PointF)
        Me.VolumeMicTrackBar.SliderHighlightPt = CType(resources.GetObject("VolumeMicTrackBar.SliderHighlightPt"), System.Drawing.PointF)
        Me.VolumeMicTrackBar.SliderShape = Dalneza.gTrackBar.eShape.Rectangle
        Me.VolumeMicTrackBar.SliderSize = New System.Drawing.Size(22, 9)
        Me.VolumeMicTrackBar.SliderWidth = 2
        Me.VolumeMicTrackBar.TabIndex = 3
        Me.VolumeMicTrackBar.TabStop = False
        Me.VolumeMicTrackBar.TickColor = System.Drawing.Color.White
        Me.VolumeMicTrackBar.TickInterval = 10
        Me.VolumeMicTrackBar.TickType = Dalneza.gTrackBar.eTickType.Middle
        Me.VolumeMicTrackBar.TickWidth = 5
        Me.VolumeMicTrackBar.UpDownAutoWidth = False
        Me.VolumeMicTrackBar.UpDownWidth = 16
        Me.VolumeMicTrackBar.Value = 0
        Me.VolumeMicTrackBar.ValueBox = Dalneza.gTrackBar.eValueBox.None
        Me.VolumeMicTrackBar.ValueBoxBackColor = System.Drawing.Color.White
        Me.VolumeMicTrackBar.ValueBoxBorder = System.Drawing.Color.MediumBlue
        Me.VolumeMicTrackBar.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!)
        Me.VolumeMicTrackBar.ValueBoxFontColor = System.Drawing.Color.MediumBlue
        Me.VolumeMicTrackBar.ValueBoxShape = Dalneza.gTrackBar.eShape.Rectangle
        Me.VolumeMicTrackBar.ValueBoxSize = New System.Drawing.Size(30, 20)
        '
        'VolumeTrackBar
        '
        Me.VolumeTrackBar.AButColorA = System.Drawing.Color.Transparent
        Me.VolumeTrackBar.AButColorB = System.Drawing.Color.Transparent
        Me.VolumeTrackBar.AButColorBorder = System.Drawing.Color.Transparent
        Me.VolumeTrackBar.ArrowColorDown = System.Drawing.Color.White
        Me.VolumeTrackBar.ArrowColorHover = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.VolumeTrackBar.ArrowColorUp = System.Drawing.Color.White
        Me.VolumeTrackBar.BackColor = System.Drawing.Color.Black
        Me.VolumeTrackBar.BackgroundImage = My.Resources.Resources.grey
        Me.VolumeTrackBar.BorderColor = System.Drawing.Color.White
        Me.VolumeTrackBar.BorderShow = False
        Me.VolumeTrackBar.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.VolumeTrackBar.BrushStyle = Dalneza.gTrackBar.eBrushStyle.Linear2
        Me.VolumeTrackBar.ChangeLarge = 10
        Me.VolumeTrackBar.ChangeSmall = 5
        Me.VolumeTrackBar.ColorDown = System.Drawing.Color.Silver
        Me.VolumeTrackBar.ColorDownBorder = System.Drawing.Color.DimGray
        Me.VolumeTrackBar.ColorDownHiLt = System.Drawing.Color.White
        Me.VolumeTrackBar.ColorHover = System.Drawing.Color.WhiteSmoke
        Me.VolumeTrackBar.ColorHoverBorder = System.Drawing.Color.Silver
        Me.VolumeTrackBar.ColorHoverHiLt = System.Drawing.Color.LightGray
        Me.VolumeTrackBar.ColorUp = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.VolumeTrackBar.ColorUpBorder = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.VolumeTrackBar.ColorUpHiLt = System.Drawing.Color.White
        Me.VolumeTrackBar.FloatValue = False
        Me.VolumeTrackBar.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.VolumeTrackBar.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.VolumeTrackBar.Label = ""
        Me.VolumeTrackBar.LabelAlighnment = System.Drawing.StringAlignment.Far
        Me.VolumeTrackBar.LabelColor = System.Drawing.Color.MediumBlue
        Me.VolumeTrackBar.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.VolumeTrackBar.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.VolumeTrackBar.LabelShow = False
        Me.VolumeTrackBar.Location = New System.Drawing.Point(505, 220)
        Me.VolumeTrackBar.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.VolumeTrackBar.MaxValue = 100
        Me.VolumeTrackBar.MinValue = 0
        Me.VolumeTrackBar.Name = "VolumeTrackBar"
        Me.VolumeTrackBar.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VolumeTrackBar.ShowFocus = False
        Me.VolumeTrackBar.Size = New System.Drawing.Size(23, 140)
        Me.VolumeTrackBar.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Square
        Me.VolumeTrackBar.SliderCapStart = System.Drawing.Drawing2D.LineCap.Square
        Me.VolumeTrackBar.SliderColorHigh = System.Drawing.Color.White
        Me.VolumeTrackBar.SliderColorLow = System.Drawing.Color.DimGray
        Me.VolumeTrackBar.SliderFocalPt = CType(resources.GetObject("VolumeTrackBar.SliderFocalPt"), System.Drawing.PointF)
        Me.VolumeTrackBar.SliderHighlightPt = CType(resources.GetObject("VolumeTrackBar.SliderHighlightPt"), System.Drawing.PointF)
        Me.VolumeTrackBar.SliderShape = Dalneza.gTrackBar.eShape.Rectangle
        Me.VolumeTrackBar.SliderSize = New System.Drawing.Size(22, 9)
        Me.VolumeTrackBar.SliderWidth = 2
        Me.VolumeTrackBar.TabIndex = 2
        Me.VolumeTrackBar.TabStop = False
        Me.VolumeTrackBar.TickColor = System.Drawing.Color.White
        Me.VolumeTrackBar.TickInterval = 10
        Me.VolumeTrackBar.TickType = Dalneza.gTrackBar.eTickType.Middle
        Me.VolumeTrackBar.TickWidth = 5
        Me.VolumeTrackBar.UpDownAutoWidth = False
        Me.VolumeTrackBar.UpDownWidth = 16
        Me.VolumeTrackBar.Value = 0
        Me.VolumeTrackBar.ValueBox = Dalneza.gTrackBar.eValueBox.None
        Me.VolumeTrackBar.ValueBoxBackColor = System.Drawing.Color.White
        Me.VolumeTrackBar.ValueBoxBorder = System.Drawing.Color.MediumBlue
        Me.VolumeTrackBar.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!)
        Me.VolumeTrackBar.ValueBoxFontColor = System.Drawing.Color.MediumBlue
        Me.VolumeTrackBar.ValueBoxShape = Dalneza.gTrackBar.eShape.Rectangle
        Me.VolumeTrackBar.ValueBoxSize = New System.Drawing.Size(30, 20)
        '
        'AxisContainer
        '
        Me.AxisContainer.Controls.Add(Me.AxisServ)
        Me.AxisContainer.Location = New System.Drawing.Point(59, 74)
        Me.AxisContainer.Name = "AxisContainer"
        Me.AxisContainer.Size = New System.Drawing.Size(317, 222)
        Me.AxisContainer.TabIndex = 12
        '
        'AxisServ
        '
        Me.AxisServ.Enabled = True
        Me.AxisServ.Location = New System.Drawing.Point(-13, -1)
        Me.AxisServ.Name = "AxisServ"
        Me.AxisServ.OcxState = CType(resources.GetObject("AxisServ.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxisServ.Size = New System.Drawing.Size(535, 398)
        Me.AxisServ.TabIndex = 1
        Me.AxisServ.TabStop = False
        Me.AxisServ.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem2.Text = "Mettre à jour"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem5})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem3.Text = "Nouvel Identifiant"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripMenuItem4.Text = "Depuis un fichier"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripMenuItem5.Text = "Depuis internet"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem6.Text = "Supprimer"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem11.Text = "Copier l'adresse distante"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem12.Text = "Verifier ports et dyndns"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem13.Text = "Configurer le serveur"
        '
        'DepuisUnFichierToolStripMenuItem
        '
        Me.DepuisUnFichierToolStripMenuItem.Name = "DepuisUnFichierToolStripMenuItem"
        Me.DepuisUnFichierToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.DepuisUnFichierToolStripMenuItem.Text = "Depuis un fichier"
        '
        'LumAuto
        '
        Me.LumAuto.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EclairageAutoToolStripMenuItem})
        Me.LumAuto.Name = "LumAuto"
        Me.LumAuto.Size = New System.Drawing.Size(151, 26)
        '
        'EclairageAutoToolStripMenuItem
        '
        Me.EclairageAutoToolStripMenuItem.Name = "EclairageAutoToolStripMenuItem"
        Me.EclairageAutoToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.EclairageAutoToolStripMenuItem.Text = "Eclairage Auto"
        '
        'PlayContext
        '
        Me.PlayContext.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LireUnEnregistrementToolStripMenuItem, Me.AfficherUnePhotoToolStripMenuItem})
        Me.PlayContext.Name = "PlayContext"
        Me.PlayContext.Size = New System.Drawing.Size(203, 48)
        '
        'LireUnEnregistrementToolStripMenuItem
        '
        Me.LireUnEnregistrementToolStripMenuItem.Name = "LireUnEnregistrementToolStripMenuItem"
        Me.LireUnEnregistrementToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.LireUnEnregistrementToolStripMenuItem.Text = "Lire un enregistrement..."
        '
        'AfficherUnePhotoToolStripMenuItem
        '
        Me.AfficherUnePhotoToolStripMenuItem.Name = "AfficherUnePhotoToolStripMenuItem"
        Me.AfficherUnePhotoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.AfficherUnePhotoToolStripMenuItem.Text = "Afficher une photo..."
        '
        'RatioLock_Btn
        '
        Me.RatioLock_Btn.BackColor = System.Drawing.Color.Black
        Me.RatioLock_Btn.Image = My.Resources.Resources.cad_closed
        Me.RatioLock_Btn.Location = New System.Drawing.Point(493, 399)
        Me.RatioLock_Btn.Name = "RatioLock_Btn"
        Me.RatioLock_Btn.Size = New System.Drawing.Size(43, 16)
        Me.RatioLock_Btn.TabIndex = 28
        Me.RatioLock_Btn.TabStop = False
        '
        'MaximizeButton
        '
        Me.MaximizeButton.BackColor = System.Drawing.Color.Black
        Me.MaximizeButton.Image = My.Resources.Resources.max_alone
        Me.MaximizeButton.Location = New System.Drawing.Point(494, 2)
        Me.MaximizeButton.Name = "MaximizeButton"
        Me.MaximizeButton.Size = New System.Drawing.Size(43, 43)
        Me.MaximizeButton.TabIndex = 27
        Me.MaximizeButton.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(805, 457)
        Me.Controls.Add(Me.RatioLock_Btn)
        Me.Controls.Add(Me.MaximizeButton)
        Me.Controls.Add(Me.PlayerPanel)
        Me.Controls.Add(Me.VideoPanel)
        Me.Controls.Add(Me.Controleur)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(821, 495)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Ralbevan Dalneza"
        Me.PlayerPanel.ResumeLayout(False)
        Me.PlayerPanel.PerformLayout()
        CType(Me.Perf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Qual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BtnPanel.ResumeLayout(False)
        CType(Me.Photo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlayVid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecVid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuEtoile.ResumeLayout(False)
        CType(Me.FileSystemWatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Controleur.ResumeLayout(False)
        Me.Controleur.PerformLayout()
        CType(Me.Flip_Btn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Diag_btn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SoundObject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuEtoile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IdentifiantProgress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Relais1Btn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OpenCloseController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CamZone.ResumeLayout(False)
        CType(Me.Relais2Btn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RailGaucheBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RailDroiteBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RailStopBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HautGaucheBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GaucheBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BasGaucheBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HautDroiteBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DroiteBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BasDroiteBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BasBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZmoinsBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZplusBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HautBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParlerBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AutoBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmpouleBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SlideRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SlideLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VideoPanel.ResumeLayout(False)
        CType(Me.CrossD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CrossC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AxisServPipContainer.ResumeLayout(False)
        CType(Me.AxisServPip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CrossB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CrossA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AxisContainer.ResumeLayout(False)
        CType(Me.AxisServ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LumAuto.ResumeLayout(False)
        Me.PlayContext.ResumeLayout(False)
        CType(Me.RatioLock_Btn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaximizeButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
