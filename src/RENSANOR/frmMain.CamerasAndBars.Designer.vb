Namespace RENSANOR
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents palCam As System.Windows.Forms.Panel
    Friend WithEvents Cam15 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam14 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam13 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam12 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam11 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam10 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam9 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam8 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam7 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam6 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam5 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam4 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam3 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam2 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam1 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents Cam0 As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents panelControls As System.Windows.Forms.Panel
    Friend WithEvents panellViewSelection As System.Windows.Forms.Panel
    Friend WithEvents panelCamera As System.Windows.Forms.Panel
    Friend WithEvents panelSystem As System.Windows.Forms.Panel
    Friend WithEvents panelPT As System.Windows.Forms.Panel
    Friend WithEvents lvAllCameraStatus As System.Windows.Forms.ListView
    Friend WithEvents cmdSetting As System.Windows.Forms.PictureBox
    Friend WithEvents cmdAllRecord As System.Windows.Forms.PictureBox
    Friend WithEvents cmdLock As System.Windows.Forms.PictureBox
    Friend WithEvents cmdPlay As System.Windows.Forms.PictureBox
    Friend WithEvents cmdViewMode1 As System.Windows.Forms.PictureBox

End Class
End Namespace
