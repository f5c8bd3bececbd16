Namespace ZenbeNix
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents nudScanDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents tmrScan As System.Windows.Forms.Timer
    Friend WithEvents tmrList As System.Windows.Forms.Timer
    Friend WithEvents palAudio As System.Windows.Forms.Panel
    Friend WithEvents cboCameraAudio As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents grpEnableRecycle As System.Windows.Forms.GroupBox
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
    Friend WithEvents txtMailSubject As System.Windows.Forms.TextBox
    Friend WithEvents lblMailSubject As System.Windows.Forms.Label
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
    Friend WithEvents palCameraConfig As System.Windows.Forms.Panel
    Friend WithEvents BtnLink As System.Windows.Forms.Button
    Friend WithEvents lvCameraConfig As System.Windows.Forms.ListView
End Class
End Namespace
