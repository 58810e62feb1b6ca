Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Controleur As System.Windows.Forms.Panel
    Friend WithEvents SlideLeft As System.Windows.Forms.PictureBox
    Friend WithEvents SlideRight As System.Windows.Forms.PictureBox
    Friend WithEvents VideoPanel As System.Windows.Forms.Panel
    Friend WithEvents AmpouleBtn As System.Windows.Forms.PictureBox
    Friend WithEvents ParlerBtn As System.Windows.Forms.PictureBox
    Friend WithEvents AutoBtn As System.Windows.Forms.PictureBox
    Friend WithEvents ZplusBtn As System.Windows.Forms.PictureBox
    Friend WithEvents HautBtn As System.Windows.Forms.PictureBox
    Friend WithEvents HautDroiteBtn As System.Windows.Forms.PictureBox
    Friend WithEvents DroiteBtn As System.Windows.Forms.PictureBox
    Friend WithEvents BasDroiteBtn As System.Windows.Forms.PictureBox
    Friend WithEvents BasBtn As System.Windows.Forms.PictureBox
    Friend WithEvents ZmoinsBtn As System.Windows.Forms.PictureBox
    Friend WithEvents RailGaucheBtn As System.Windows.Forms.PictureBox
    Friend WithEvents RailDroiteBtn As System.Windows.Forms.PictureBox
    Friend WithEvents RailStopBtn As System.Windows.Forms.PictureBox
    Friend WithEvents HautGaucheBtn As System.Windows.Forms.PictureBox
    Friend WithEvents GaucheBtn As System.Windows.Forms.PictureBox
    Friend WithEvents BasGaucheBtn As System.Windows.Forms.PictureBox
    Friend WithEvents Relais2Btn As System.Windows.Forms.PictureBox
    Friend WithEvents Relais1Btn As System.Windows.Forms.PictureBox
    Friend WithEvents CamZone As System.Windows.Forms.Panel
    Friend WithEvents CamContainer As System.Windows.Forms.Panel
    Friend WithEvents PlayerPanel As System.Windows.Forms.Panel
    Friend WithEvents Photo As System.Windows.Forms.PictureBox
    Friend WithEvents RecVid As System.Windows.Forms.PictureBox
    Friend WithEvents PlayVid As System.Windows.Forms.PictureBox
    Friend WithEvents BtnPanel As System.Windows.Forms.Panel
    Friend WithEvents MaximizeButton As System.Windows.Forms.PictureBox
    Friend WithEvents OpenCloseController As System.Windows.Forms.PictureBox

End Class
