Namespace RENSANOR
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
    Friend WithEvents cmdTop As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRightTop As System.Windows.Forms.PictureBox
    Friend WithEvents cmdLeft As System.Windows.Forms.PictureBox
    Friend WithEvents cmdHome As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRight As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSwing As System.Windows.Forms.PictureBox
End Class
End Namespace
