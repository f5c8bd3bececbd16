Namespace RENSANOR
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboCameraAudio As System.Windows.Forms.ComboBox
    Friend WithEvents btnApplyCameraAudio As System.Windows.Forms.Button
    Friend WithEvents chkCameraAudio As System.Windows.Forms.CheckBox
    Friend WithEvents grpEnableRecycleRecording As System.Windows.Forms.GroupBox
    Friend WithEvents chkRecycle1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecycle2 As System.Windows.Forms.CheckBox
    Friend WithEvents tmrMD0 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD1 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD2 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD3 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD4 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD5 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD6 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD7 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD8 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD9 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD10 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD11 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD12 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD13 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD14 As System.Windows.Forms.Timer
    Friend WithEvents tmrMD15 As System.Windows.Forms.Timer
    Friend WithEvents tmrMotionText As System.Windows.Forms.Timer
    Friend WithEvents tmrSchedule As System.Windows.Forms.Timer
    Friend WithEvents CamTest As AxULVIEWACTIVEXLib.AxULV
    Friend WithEvents cmdTalk As System.Windows.Forms.PictureBox
    Friend WithEvents palTools As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnUpdateBrowse As System.Windows.Forms.Button
    Friend WithEvents lblUpdateFile As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFactoryReset As System.Windows.Forms.Button
    Friend WithEvents grpReset As System.Windows.Forms.GroupBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lblFreeSpace As System.Windows.Forms.Label
    Friend WithEvents lblHDFreeSpace As System.Windows.Forms.Label
    Friend WithEvents AxSkinForm15 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm14 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm13 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm12 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm11 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm10 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm8 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents lblMotionAttention As System.Windows.Forms.Label
    Friend WithEvents tmrStart As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
End Namespace
