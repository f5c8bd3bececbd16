Namespace ZenbeNix
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdViewMode4 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdViewMode9 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdViewMode16 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdViewModeFull As System.Windows.Forms.PictureBox
    Friend WithEvents cmdScan As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdPrev As System.Windows.Forms.PictureBox
    Friend WithEvents cmdNext As System.Windows.Forms.PictureBox
    Friend WithEvents palView As System.Windows.Forms.Panel
    Friend WithEvents cmdSnapshot As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRecord As System.Windows.Forms.PictureBox
    Friend WithEvents cmdTriggerOut As System.Windows.Forms.PictureBox
    Friend WithEvents cmdAudio As System.Windows.Forms.PictureBox
    Friend WithEvents pgbHDD As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdLeftTop As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents palSetting As System.Windows.Forms.Panel
    Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
    Friend WithEvents grpCameraList As System.Windows.Forms.GroupBox
    Friend WithEvents palAp As System.Windows.Forms.Panel
    Friend WithEvents tvSetting As System.Windows.Forms.TreeView
    Friend WithEvents SearchObj As AxSEARCHDEVICELib.AxSearchDev
    Friend WithEvents palCameraList As System.Windows.Forms.Panel
    Friend WithEvents lvCamList As System.Windows.Forms.ListView
    Friend WithEvents btnDelecteCamera As System.Windows.Forms.Button
End Class
End Namespace
