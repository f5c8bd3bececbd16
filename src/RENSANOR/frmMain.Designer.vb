Namespace RENSANOR
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.palCam = New System.Windows.Forms.Panel
        Me.lvAllCameraStatus = New System.Windows.Forms.ListView
        Me.palView = New System.Windows.Forms.Panel
        Me.vpCam15 = New System.Windows.Forms.Panel
        Me.vpCam14 = New System.Windows.Forms.Panel
        Me.vpCam13 = New System.Windows.Forms.Panel
        Me.vpCam12 = New System.Windows.Forms.Panel
        Me.vpCam11 = New System.Windows.Forms.Panel
        Me.vpCam10 = New System.Windows.Forms.Panel
        Me.vpCam9 = New System.Windows.Forms.Panel
        Me.vpCam8 = New System.Windows.Forms.Panel
        Me.vpCam7 = New System.Windows.Forms.Panel
        Me.vpCam6 = New System.Windows.Forms.Panel
        Me.vpCam5 = New System.Windows.Forms.Panel
        Me.vpCam4 = New System.Windows.Forms.Panel
        Me.vpCam3 = New System.Windows.Forms.Panel
        Me.vpCam2 = New System.Windows.Forms.Panel
        Me.vpCam1 = New System.Windows.Forms.Panel
        Me.vpCam0 = New System.Windows.Forms.Panel
        Me.palSetting = New System.Windows.Forms.Panel
        Me.grpSetting = New System.Windows.Forms.GroupBox
        Me.grpCameraList = New System.Windows.Forms.GroupBox
        Me.palMotion = New System.Windows.Forms.Panel
        Me.cboCameraOfMotion = New System.Windows.Forms.ComboBox
        Me.grpMotionOptions = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboTriggerOutSec = New System.Windows.Forms.ComboBox
        Me.lblMotionAttention = New System.Windows.Forms.Label
        Me.chkMotionRecording = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.chkSendMail = New System.Windows.Forms.CheckBox
        Me.chkTriggerOut = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.btnAlarmBrowse = New System.Windows.Forms.Button
        Me.lblPlayFileName = New System.Windows.Forms.Label
        Me.cboAlarmType = New System.Windows.Forms.ComboBox
        Me.chkAlarm = New System.Windows.Forms.CheckBox
        Me.btnApplyMotion = New System.Windows.Forms.Button
        Me.palRecord = New System.Windows.Forms.Panel
        Me.grpEnableRecycleRecording = New System.Windows.Forms.GroupBox
        Me.chkRecycle16 = New System.Windows.Forms.CheckBox
        Me.chkRecycle15 = New System.Windows.Forms.CheckBox
        Me.chkRecycle14 = New System.Windows.Forms.CheckBox
        Me.chkRecycle13 = New System.Windows.Forms.CheckBox
        Me.chkRecycle12 = New System.Windows.Forms.CheckBox
        Me.chkRecycle11 = New System.Windows.Forms.CheckBox
        Me.chkRecycle10 = New System.Windows.Forms.CheckBox
        Me.chkRecycle9 = New System.Windows.Forms.CheckBox
        Me.chkRecycle8 = New System.Windows.Forms.CheckBox
        Me.chkRecycle7 = New System.Windows.Forms.CheckBox
        Me.chkRecycle6 = New System.Windows.Forms.CheckBox
        Me.chkRecycle5 = New System.Windows.Forms.CheckBox
        Me.chkRecycle4 = New System.Windows.Forms.CheckBox
        Me.chkRecycle3 = New System.Windows.Forms.CheckBox
        Me.chkRecycle2 = New System.Windows.Forms.CheckBox
        Me.chkRecycle1 = New System.Windows.Forms.CheckBox
        Me.btnApplyRecording = New System.Windows.Forms.Button
        Me.grpReservedHDDSpaceforEachCamera = New System.Windows.Forms.GroupBox
        Me.lblFreeSpace = New System.Windows.Forms.Label
        Me.lblHDFreeSpace = New System.Windows.Forms.Label
        Me.nudRecycleSize = New System.Windows.Forms.NumericUpDown
        Me.lblMB2 = New System.Windows.Forms.Label
        Me.grpEachRecordingFileSize = New System.Windows.Forms.GroupBox
        Me.lblMB1 = New System.Windows.Forms.Label
        Me.cboFileSize = New System.Windows.Forms.ComboBox
        Me.grpRecordPath = New System.Windows.Forms.GroupBox
        Me.btnRecodPathBrowse = New System.Windows.Forms.Button
        Me.lblRecordPath = New System.Windows.Forms.Label
        Me.palCameraConfig = New System.Windows.Forms.Panel
        Me.lvCameraConfig = New System.Windows.Forms.ListView
        Me.btnLinkWebPage = New System.Windows.Forms.Button
        Me.palCameraList = New System.Windows.Forms.Panel
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.grpProfile = New System.Windows.Forms.GroupBox
        Me.btnLoad = New System.Windows.Forms.Button
        Me.btnSaveAs = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblProfile = New System.Windows.Forms.Label
        Me.chkResumeRecord = New System.Windows.Forms.CheckBox
        Me.btnDeleteCamera = New System.Windows.Forms.Button
        Me.btnAddCamera = New System.Windows.Forms.Button
        Me.lvCamList = New System.Windows.Forms.ListView
        Me.palEMail = New System.Windows.Forms.Panel
        Me.txtMailSubject = New System.Windows.Forms.TextBox
        Me.lblSubject = New System.Windows.Forms.Label
        Me.txtMailPWD = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtMailID = New System.Windows.Forms.TextBox
        Me.lblUserName = New System.Windows.Forms.Label
        Me.txtMailTo = New System.Windows.Forms.TextBox
        Me.lblMailTo = New System.Windows.Forms.Label
        Me.txtMailFrom = New System.Windows.Forms.TextBox
        Me.lblMailFrom = New System.Windows.Forms.Label
        Me.txtMailHost = New System.Windows.Forms.TextBox
        Me.lblMailServer = New System.Windows.Forms.Label
        Me.btnApplyMail = New System.Windows.Forms.Button
        Me.palSchedule = New System.Windows.Forms.Panel
        Me.tabSchedule = New System.Windows.Forms.TabControl
        Me.TabDates = New System.Windows.Forms.TabPage
        Me.BtnDelDatesSchedule = New System.Windows.Forms.Button
        Me.BtnAddDatesSchedule = New System.Windows.Forms.Button
        Me.lvDatesSchedule = New System.Windows.Forms.ListView
        Me.TabDays = New System.Windows.Forms.TabPage
        Me.btnClearTemp = New System.Windows.Forms.Button
        Me.lvDaysSchedule = New System.Windows.Forms.ListView
        Me.btnFetchTemp = New System.Windows.Forms.Button
        Me.btnPasteTemp = New System.Windows.Forms.Button
        Me.tabDaysSchedule = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.cboSchedule = New System.Windows.Forms.ComboBox
        Me.btnApplySchedule = New System.Windows.Forms.Button
        Me.palAccount = New System.Windows.Forms.Panel
        Me.lblAccount = New System.Windows.Forms.Label
        Me.grpAdmin = New System.Windows.Forms.GroupBox
        Me.txtAdminPWD = New System.Windows.Forms.TextBox
        Me.lblAdminPWD = New System.Windows.Forms.Label
        Me.txtAdminID = New System.Windows.Forms.TextBox
        Me.lblAdminID = New System.Windows.Forms.Label
        Me.btnApplyAccount = New System.Windows.Forms.Button
        Me.palAudio = New System.Windows.Forms.Panel
        Me.chkCameraAudio = New System.Windows.Forms.CheckBox
        Me.cboCameraAudio = New System.Windows.Forms.ComboBox
        Me.btnApplyCameraAudio = New System.Windows.Forms.Button
        Me.palOther = New System.Windows.Forms.Panel
        Me.btnApplyOther = New System.Windows.Forms.Button
        Me.grpScanDelay = New System.Windows.Forms.GroupBox
        Me.nudScanDelay = New System.Windows.Forms.NumericUpDown
        Me.lblScanSeconds = New System.Windows.Forms.Label
        Me.palAbout = New System.Windows.Forms.Panel
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.palAp = New System.Windows.Forms.Panel
        Me.palTools = New System.Windows.Forms.Panel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnUpdateBrowse = New System.Windows.Forms.Button
        Me.lblUpdateFile = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnFactoryReset = New System.Windows.Forms.Button
        Me.grpReset = New System.Windows.Forms.GroupBox
        Me.btnReset = New System.Windows.Forms.Button
        Me.palSMS = New System.Windows.Forms.Panel
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.palProxy = New System.Windows.Forms.Panel
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.chkEnableProxy = New System.Windows.Forms.CheckBox
        Me.chkBypassProxy = New System.Windows.Forms.CheckBox
        Me.lblProxyPort = New System.Windows.Forms.Label
        Me.txtProxyPort = New System.Windows.Forms.TextBox
        Me.lblProxyServer = New System.Windows.Forms.Label
        Me.txtProxyServer = New System.Windows.Forms.TextBox
        Me.btnApplyProxy = New System.Windows.Forms.Button
        Me.tvSetting = New System.Windows.Forms.TreeView
        Me.tmrTime = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.panelPT = New System.Windows.Forms.Panel
        Me.cmdRightBottom = New System.Windows.Forms.PictureBox
        Me.cmdBottom = New System.Windows.Forms.PictureBox
        Me.cmdLeftBottom = New System.Windows.Forms.PictureBox
        Me.cmdSwing = New System.Windows.Forms.PictureBox
        Me.cmdRight = New System.Windows.Forms.PictureBox
        Me.cmdHome = New System.Windows.Forms.PictureBox
        Me.cmdLeft = New System.Windows.Forms.PictureBox
        Me.cmdRightTop = New System.Windows.Forms.PictureBox
        Me.cmdTop = New System.Windows.Forms.PictureBox
        Me.cmdLeftTop = New System.Windows.Forms.PictureBox
        Me.panelSystem = New System.Windows.Forms.Panel
        Me.lblTimeCpt = New System.Windows.Forms.Label
        Me.lblHDDCpt = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.pgbHDD = New System.Windows.Forms.ProgressBar
        Me.panelCamera = New System.Windows.Forms.Panel
        Me.cmdTalk = New System.Windows.Forms.PictureBox
        Me.cmdAudio = New System.Windows.Forms.PictureBox
        Me.cmdTriggerOut = New System.Windows.Forms.PictureBox
        Me.cmdRecord = New System.Windows.Forms.PictureBox
        Me.cmdSnapshot = New System.Windows.Forms.PictureBox
        Me.panellViewSelection = New System.Windows.Forms.Panel
        Me.cmdNext = New System.Windows.Forms.PictureBox
        Me.cmdPrev = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.cmdScan = New System.Windows.Forms.PictureBox
        Me.cmdViewModeFull = New System.Windows.Forms.PictureBox
        Me.cmdViewMode16 = New System.Windows.Forms.PictureBox
        Me.cmdViewMode9 = New System.Windows.Forms.PictureBox
        Me.cmdViewMode4 = New System.Windows.Forms.PictureBox
        Me.cmdViewMode1 = New System.Windows.Forms.PictureBox
        Me.panelControls = New System.Windows.Forms.Panel
        Me.cmdAllRecord = New System.Windows.Forms.PictureBox
        Me.cmdLock = New System.Windows.Forms.PictureBox
        Me.cmdPlay = New System.Windows.Forms.PictureBox
        Me.cmdSetting = New System.Windows.Forms.PictureBox
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.tmrScan = New System.Windows.Forms.Timer(Me.components)
        Me.tmrList = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD0 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD1 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD2 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD3 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD4 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD5 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD6 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD7 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD8 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD9 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD10 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD11 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD12 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD13 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD14 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMD15 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMotionText = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSchedule = New System.Windows.Forms.Timer(Me.components)
        Me.tmrStart = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tmrMotionSensitivity = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut0 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut1 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut2 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut3 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut4 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut5 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut6 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut7 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut8 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut9 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut10 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut11 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut12 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut13 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut14 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTrigOut15 = New System.Windows.Forms.Timer(Me.components)
        Me.CamTest = New AxULVIEWACTIVEXLib.AxULV
        Me.SearchObj = New AxSEARCHDEVICELib.AxSearchDev
        Me.Cam15 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam14 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam13 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam12 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam11 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam10 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam9 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam8 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam7 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam6 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam5 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam4 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam3 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam2 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam1 = New AxULVIEWACTIVEXLib.AxULV
        Me.Cam0 = New AxULVIEWACTIVEXLib.AxULV
        Me.AxSkinForm15 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm14 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm13 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm12 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm11 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm10 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm9 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm8 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm7 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm6 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm5 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm4 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm3 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm2 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm1 = New AxACTIVESKINLib.AxSkinForm
        Me.AxSkinForm0 = New AxACTIVESKINLib.AxSkinForm
        Me.palCam.SuspendLayout()
        Me.palView.SuspendLayout()
        Me.vpCam15.SuspendLayout()
        Me.vpCam14.SuspendLayout()
        Me.vpCam13.SuspendLayout()
        Me.vpCam12.SuspendLayout()
        Me.vpCam11.SuspendLayout()
        Me.vpCam10.SuspendLayout()
        Me.vpCam9.SuspendLayout()
        Me.vpCam8.SuspendLayout()
        Me.vpCam7.SuspendLayout()
        Me.vpCam6.SuspendLayout()
        Me.vpCam5.SuspendLayout()
        Me.vpCam4.SuspendLayout()
        Me.vpCam3.SuspendLayout()
        Me.vpCam2.SuspendLayout()
        Me.vpCam1.SuspendLayout()
        Me.vpCam0.SuspendLayout()
        Me.palSetting.SuspendLayout()
        Me.grpSetting.SuspendLayout()
        Me.grpCameraList.SuspendLayout()
        Me.palMotion.SuspendLayout()
        Me.grpMotionOptions.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.palRecord.SuspendLayout()
        Me.grpEnableRecycleRecording.SuspendLayout()
        Me.grpReservedHDDSpaceforEachCamera.SuspendLayout()
        CType(Me.nudRecycleSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEachRecordingFileSize.SuspendLayout()
        Me.grpRecordPath.SuspendLayout()
        Me.palCameraConfig.SuspendLayout()
        Me.palCameraList.SuspendLayout()
        Me.grpProfile.SuspendLayout()
        Me.palEMail.SuspendLayout()
        Me.palSchedule.SuspendLayout()
        Me.tabSchedule.SuspendLayout()
        Me.TabDates.SuspendLayout()
        Me.TabDays.SuspendLayout()
        Me.tabDaysSchedule.SuspendLayout()
        Me.palAccount.SuspendLayout()
        Me.grpAdmin.SuspendLayout()
        Me.palAudio.SuspendLayout()
        Me.palOther.SuspendLayout()
        Me.grpScanDelay.SuspendLayout()
        CType(Me.nudScanDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.palAbout.SuspendLayout()
        Me.palAp.SuspendLayout()
        Me.palTools.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grpReset.SuspendLayout()
        Me.palSMS.SuspendLayout()
        Me.palProxy.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.panelPT.SuspendLayout()
        CType(Me.cmdRightBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLeftBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSwing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdHome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdRightTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLeftTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSystem.SuspendLayout()
        Me.panelCamera.SuspendLayout()
        CType(Me.cmdTalk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAudio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdTriggerOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSnapshot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panellViewSelection.SuspendLayout()
        CType(Me.cmdNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPrev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdScan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewModeFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewMode16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewMode9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewMode4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewMode1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelControls.SuspendLayout()
        CType(Me.cmdAllRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CamTest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchObj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxSkinForm0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'palCam
        '
        Me.palCam.BackColor = System.Drawing.Color.LightGray
        Me.palCam.Controls.Add(Me.Cam15)
        Me.palCam.Controls.Add(Me.Cam14)
        Me.palCam.Controls.Add(Me.Cam13)
        Me.palCam.Controls.Add(Me.Cam12)
        Me.palCam.Controls.Add(Me.Cam11)
        Me.palCam.Controls.Add(Me.Cam10)
        Me.palCam.Controls.Add(Me.Cam9)
        Me.palCam.Controls.Add(Me.Cam8)
        Me.palCam.Controls.Add(Me.Cam7)
        Me.palCam.Controls.Add(Me.Cam6)
        Me.palCam.Controls.Add(Me.Cam5)
        Me.palCam.Controls.Add(Me.Cam4)
        Me.palCam.Controls.Add(Me.Cam3)
        Me.palCam.Controls.Add(Me.Cam2)
        Me.palCam.Controls.Add(Me.Cam1)
        Me.palCam.Controls.Add(Me.Cam0)
        Me.palCam.Location = New System.Drawing.Point(200, 5)
        Me.palCam.Name = "palCam"
        Me.palCam.Size = New System.Drawing.Size(660, 500)
        Me.palCam.TabIndex = 20
        '
        'lvAllCameraStatus
        '
        Me.lvAllCameraStatus.Font = New System.Drawing.Font("MS Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvAllCameraStatus.FullRowSelect = True
        Me.lvAllCameraStatus.GridLines = True
        Me.lvAllCameraStatus.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvAllCameraStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lvAllCameraStatus.Location = New System.Drawing.Point(200, 508)
        Me.lvAllCameraStatus.Margin = New System.Windows.Forms.Padding(0)
        Me.lvAllCameraStatus.MultiSelect = False
        Me.lvAllCameraStatus.Name = "lvAllCameraStatus"
        Me.lvAllCameraStatus.Size = New System.Drawing.Size(660, 150)
        Me.lvAllCameraStatus.TabIndex = 29
        Me.lvAllCameraStatus.UseCompatibleStateImageBehavior = False
        Me.lvAllCameraStatus.View = System.Windows.Forms.View.Details
        '
        'palView
        '
        Me.palView.BackColor = System.Drawing.Color.LightGray
        Me.palView.Controls.Add(Me.vpCam15)
        Me.palView.Controls.Add(Me.vpCam14)
        Me.palView.Controls.Add(Me.vpCam13)
        Me.palView.Controls.Add(Me.vpCam12)
        Me.palView.Controls.Add(Me.vpCam11)
        Me.palView.Controls.Add(Me.vpCam10)
        Me.palView.Controls.Add(Me.vpCam9)
        Me.palView.Controls.Add(Me.vpCam8)
        Me.palView.Controls.Add(Me.vpCam7)
        Me.palView.Controls.Add(Me.vpCam6)
        Me.palView.Controls.Add(Me.vpCam5)
        Me.palView.Controls.Add(Me.vpCam4)
        Me.palView.Controls.Add(Me.vpCam3)
        Me.palView.Controls.Add(Me.vpCam2)
        Me.palView.Controls.Add(Me.vpCam1)
        Me.palView.Controls.Add(Me.vpCam0)
        Me.palView.Location = New System.Drawing.Point(200, 5)
        Me.palView.Name = "palView"
        Me.palView.Size = New System.Drawing.Size(660, 500)
        Me.palView.TabIndex = 34
        '
        'vpCam15
        '
        Me.vpCam15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam15.Controls.Add(Me.AxSkinForm15)
        Me.vpCam15.Location = New System.Drawing.Point(211, 241)
        Me.vpCam15.Name = "vpCam15"
        Me.vpCam15.Size = New System.Drawing.Size(61, 67)
        Me.vpCam15.TabIndex = 40
        '
        'vpCam14
        '
        Me.vpCam14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam14.Controls.Add(Me.AxSkinForm14)
        Me.vpCam14.Location = New System.Drawing.Point(144, 241)
        Me.vpCam14.Name = "vpCam14"
        Me.vpCam14.Size = New System.Drawing.Size(61, 67)
        Me.vpCam14.TabIndex = 39
        '
        'vpCam13
        '
        Me.vpCam13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam13.Controls.Add(Me.AxSkinForm13)
        Me.vpCam13.Location = New System.Drawing.Point(77, 241)
        Me.vpCam13.Name = "vpCam13"
        Me.vpCam13.Size = New System.Drawing.Size(61, 67)
        Me.vpCam13.TabIndex = 38
        '
        'vpCam12
        '
        Me.vpCam12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam12.Controls.Add(Me.AxSkinForm12)
        Me.vpCam12.Location = New System.Drawing.Point(10, 241)
        Me.vpCam12.Name = "vpCam12"
        Me.vpCam12.Size = New System.Drawing.Size(61, 67)
        Me.vpCam12.TabIndex = 37
        '
        'vpCam11
        '
        Me.vpCam11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam11.Controls.Add(Me.AxSkinForm11)
        Me.vpCam11.Location = New System.Drawing.Point(211, 163)
        Me.vpCam11.Name = "vpCam11"
        Me.vpCam11.Size = New System.Drawing.Size(61, 67)
        Me.vpCam11.TabIndex = 36
        '
        'vpCam10
        '
        Me.vpCam10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam10.Controls.Add(Me.AxSkinForm10)
        Me.vpCam10.Location = New System.Drawing.Point(144, 163)
        Me.vpCam10.Name = "vpCam10"
        Me.vpCam10.Size = New System.Drawing.Size(61, 67)
        Me.vpCam10.TabIndex = 35
        '
        'vpCam9
        '
        Me.vpCam9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam9.Controls.Add(Me.AxSkinForm9)
        Me.vpCam9.Location = New System.Drawing.Point(77, 163)
        Me.vpCam9.Name = "vpCam9"
        Me.vpCam9.Size = New System.Drawing.Size(61, 67)
        Me.vpCam9.TabIndex = 34
        '
        'vpCam8
        '
        Me.vpCam8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam8.Controls.Add(Me.AxSkinForm8)
        Me.vpCam8.Location = New System.Drawing.Point(10, 163)
        Me.vpCam8.Name = "vpCam8"
        Me.vpCam8.Size = New System.Drawing.Size(61, 67)
        Me.vpCam8.TabIndex = 33
        '
        'vpCam7
        '
        Me.vpCam7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam7.Controls.Add(Me.AxSkinForm7)
        Me.vpCam7.Location = New System.Drawing.Point(211, 85)
        Me.vpCam7.Name = "vpCam7"
        Me.vpCam7.Size = New System.Drawing.Size(61, 67)
        Me.vpCam7.TabIndex = 32
        '
        'vpCam6
        '
        Me.vpCam6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam6.Controls.Add(Me.AxSkinForm6)
        Me.vpCam6.Location = New System.Drawing.Point(144, 85)
        Me.vpCam6.Name = "vpCam6"
        Me.vpCam6.Size = New System.Drawing.Size(61, 67)
        Me.vpCam6.TabIndex = 31
        '
        'vpCam5
        '
        Me.vpCam5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam5.Controls.Add(Me.AxSkinForm5)
        Me.vpCam5.Location = New System.Drawing.Point(77, 85)
        Me.vpCam5.Name = "vpCam5"
        Me.vpCam5.Size = New System.Drawing.Size(61, 67)
        Me.vpCam5.TabIndex = 30
        '
        'vpCam4
        '
        Me.vpCam4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam4.Controls.Add(Me.AxSkinForm4)
        Me.vpCam4.Location = New System.Drawing.Point(10, 85)
        Me.vpCam4.Name = "vpCam4"
        Me.vpCam4.Size = New System.Drawing.Size(61, 67)
        Me.vpCam4.TabIndex = 29
        '
        'vpCam3
        '
        Me.vpCam3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam3.Controls.Add(Me.AxSkinForm3)
        Me.vpCam3.Location = New System.Drawing.Point(211, 7)
        Me.vpCam3.Name = "vpCam3"
        Me.vpCam3.Size = New System.Drawing.Size(61, 67)
        Me.vpCam3.TabIndex = 28
        '
        'vpCam2
        '
        Me.vpCam2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam2.Controls.Add(Me.AxSkinForm2)
        Me.vpCam2.Location = New System.Drawing.Point(144, 7)
        Me.vpCam2.Name = "vpCam2"
        Me.vpCam2.Size = New System.Drawing.Size(61, 67)
        Me.vpCam2.TabIndex = 27
        '
        'vpCam1
        '
        Me.vpCam1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam1.Controls.Add(Me.AxSkinForm1)
        Me.vpCam1.Location = New System.Drawing.Point(77, 7)
        Me.vpCam1.Name = "vpCam1"
        Me.vpCam1.Size = New System.Drawing.Size(61, 67)
        Me.vpCam1.TabIndex = 26
        '
        'vpCam0
        '
        Me.vpCam0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.vpCam0.Controls.Add(Me.AxSkinForm0)
        Me.vpCam0.Location = New System.Drawing.Point(10, 7)
        Me.vpCam0.Name = "vpCam0"
        Me.vpCam0.Size = New System.Drawing.Size(61, 67)
        Me.vpCam0.TabIndex = 25
        '
        'palSetting
        '
        Me.palSetting.BackColor = System.Drawing.Color.LightGray
        Me.palSetting.Controls.Add(Me.grpSetting)
        Me.palSetting.Location = New System.Drawing.Point(200, 5)
        Me.palSetting.Name = "palSetting"
        Me.palSetting.Size = New System.Drawing.Size(660, 500)
        Me.palSetting.TabIndex = 35
        '
        'grpSetting
        '
        Me.grpSetting.BackColor = System.Drawing.Color.LightGray
        Me.grpSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.grpSetting.Controls.Add(Me.grpCameraList)
        Me.grpSetting.Controls.Add(Me.tvSetting)
        Me.grpSetting.ForeColor = System.Drawing.Color.Black
        Me.grpSetting.Location = New System.Drawing.Point(0, 0)
        Me.grpSetting.Margin = New System.Windows.Forms.Padding(0)
        Me.grpSetting.MaximumSize = New System.Drawing.Size(658, 500)
        Me.grpSetting.MinimumSize = New System.Drawing.Size(658, 500)
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.Padding = New System.Windows.Forms.Padding(0)
        Me.grpSetting.Size = New System.Drawing.Size(658, 500)
        Me.grpSetting.TabIndex = 6
        Me.grpSetting.TabStop = False
        '
        'grpCameraList
        '
        Me.grpCameraList.Controls.Add(Me.palMotion)
        Me.grpCameraList.Controls.Add(Me.palRecord)
        Me.grpCameraList.Controls.Add(Me.palCameraConfig)
        Me.grpCameraList.Controls.Add(Me.palCameraList)
        Me.grpCameraList.Controls.Add(Me.palEMail)
        Me.grpCameraList.Controls.Add(Me.palSchedule)
        Me.grpCameraList.Controls.Add(Me.palAccount)
        Me.grpCameraList.Controls.Add(Me.palAudio)
        Me.grpCameraList.Controls.Add(Me.palOther)
        Me.grpCameraList.Controls.Add(Me.palAbout)
        Me.grpCameraList.Controls.Add(Me.palAp)
        Me.grpCameraList.Controls.Add(Me.palTools)
        Me.grpCameraList.Controls.Add(Me.palSMS)
        Me.grpCameraList.Controls.Add(Me.palProxy)
        Me.grpCameraList.Location = New System.Drawing.Point(243, 16)
        Me.grpCameraList.Name = "grpCameraList"
        Me.grpCameraList.Size = New System.Drawing.Size(409, 478)
        Me.grpCameraList.TabIndex = 6
        Me.grpCameraList.TabStop = False
        '
        'palMotion
        '
        Me.palMotion.Controls.Add(Me.cboCameraOfMotion)
        Me.palMotion.Controls.Add(Me.grpMotionOptions)
        Me.palMotion.Controls.Add(Me.btnApplyMotion)
        Me.palMotion.Location = New System.Drawing.Point(6, 14)
        Me.palMotion.Name = "palMotion"
        Me.palMotion.Size = New System.Drawing.Size(397, 458)
        Me.palMotion.TabIndex = 9
        '
        'cboCameraOfMotion
        '
        Me.cboCameraOfMotion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCameraOfMotion.FormattingEnabled = True
        Me.cboCameraOfMotion.Location = New System.Drawing.Point(16, 18)
        Me.cboCameraOfMotion.Name = "cboCameraOfMotion"
        Me.cboCameraOfMotion.Size = New System.Drawing.Size(362, 20)
        Me.cboCameraOfMotion.TabIndex = 9
        '
        'grpMotionOptions
        '
        Me.grpMotionOptions.Controls.Add(Me.Label1)
        Me.grpMotionOptions.Controls.Add(Me.cboTriggerOutSec)
        Me.grpMotionOptions.Controls.Add(Me.lblMotionAttention)
        Me.grpMotionOptions.Controls.Add(Me.chkMotionRecording)
        Me.grpMotionOptions.Controls.Add(Me.CheckBox4)
        Me.grpMotionOptions.Controls.Add(Me.chkSendMail)
        Me.grpMotionOptions.Controls.Add(Me.chkTriggerOut)
        Me.grpMotionOptions.Controls.Add(Me.GroupBox7)
        Me.grpMotionOptions.Location = New System.Drawing.Point(15, 49)
        Me.grpMotionOptions.Name = "grpMotionOptions"
        Me.grpMotionOptions.Size = New System.Drawing.Size(370, 361)
        Me.grpMotionOptions.TabIndex = 8
        Me.grpMotionOptions.TabStop = False
        Me.grpMotionOptions.Text = "Motion Options"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(328, 187)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 12)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Sec"
        '
        'cboTriggerOutSec
        '
        Me.cboTriggerOutSec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTriggerOutSec.FormattingEnabled = True
        Me.cboTriggerOutSec.Location = New System.Drawing.Point(229, 184)
        Me.cboTriggerOutSec.Name = "cboTriggerOutSec"
        Me.cboTriggerOutSec.Size = New System.Drawing.Size(91, 20)
        Me.cboTriggerOutSec.TabIndex = 10
        '
        'lblMotionAttention
        '
        Me.lblMotionAttention.Location = New System.Drawing.Point(33, 247)
        Me.lblMotionAttention.Name = "lblMotionAttention"
        Me.lblMotionAttention.Size = New System.Drawing.Size(301, 87)
        Me.lblMotionAttention.TabIndex = 9
        Me.lblMotionAttention.Text = "Attention: Please double check the Motion-Detection functions of the IP Camera h" & _
            "ave been enable and set property,otherwise related functions will not work."
        '
        'chkMotionRecording
        '
        Me.chkMotionRecording.AutoSize = True
        Me.chkMotionRecording.Location = New System.Drawing.Point(31, 128)
        Me.chkMotionRecording.Name = "chkMotionRecording"
        Me.chkMotionRecording.Size = New System.Drawing.Size(73, 16)
        Me.chkMotionRecording.TabIndex = 8
        Me.chkMotionRecording.Text = "Recording"
        Me.chkMotionRecording.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(31, 211)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(46, 16)
        Me.CheckBox4.TabIndex = 7
        Me.CheckBox4.Text = "SMS"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'chkSendMail
        '
        Me.chkSendMail.AutoSize = True
        Me.chkSendMail.Location = New System.Drawing.Point(31, 156)
        Me.chkSendMail.Name = "chkSendMail"
        Me.chkSendMail.Size = New System.Drawing.Size(80, 16)
        Me.chkSendMail.TabIndex = 6
        Me.chkSendMail.Text = "Send e-Mail"
        Me.chkSendMail.UseVisualStyleBackColor = True
        '
        'chkTriggerOut
        '
        Me.chkTriggerOut.AutoSize = True
        Me.chkTriggerOut.Enabled = False
        Me.chkTriggerOut.Location = New System.Drawing.Point(31, 184)
        Me.chkTriggerOut.Name = "chkTriggerOut"
        Me.chkTriggerOut.Size = New System.Drawing.Size(79, 16)
        Me.chkTriggerOut.TabIndex = 5
        Me.chkTriggerOut.Text = "Trigger Out"
        Me.chkTriggerOut.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnAlarmBrowse)
        Me.GroupBox7.Controls.Add(Me.lblPlayFileName)
        Me.GroupBox7.Controls.Add(Me.cboAlarmType)
        Me.GroupBox7.Controls.Add(Me.chkAlarm)
        Me.GroupBox7.Location = New System.Drawing.Point(14, 18)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(342, 98)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        '
        'btnAlarmBrowse
        '
        Me.btnAlarmBrowse.Location = New System.Drawing.Point(215, 45)
        Me.btnAlarmBrowse.Name = "btnAlarmBrowse"
        Me.btnAlarmBrowse.Size = New System.Drawing.Size(121, 42)
        Me.btnAlarmBrowse.TabIndex = 6
        Me.btnAlarmBrowse.Text = "Browse"
        Me.btnAlarmBrowse.UseVisualStyleBackColor = True
        '
        'lblPlayFileName
        '
        Me.lblPlayFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPlayFileName.Location = New System.Drawing.Point(16, 58)
        Me.lblPlayFileName.Name = "lblPlayFileName"
        Me.lblPlayFileName.Size = New System.Drawing.Size(193, 28)
        Me.lblPlayFileName.TabIndex = 5
        Me.lblPlayFileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboAlarmType
        '
        Me.cboAlarmType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlarmType.FormattingEnabled = True
        Me.cboAlarmType.Location = New System.Drawing.Point(18, 27)
        Me.cboAlarmType.Name = "cboAlarmType"
        Me.cboAlarmType.Size = New System.Drawing.Size(175, 20)
        Me.cboAlarmType.TabIndex = 4
        '
        'chkAlarm
        '
        Me.chkAlarm.AutoSize = True
        Me.chkAlarm.Location = New System.Drawing.Point(15, 0)
        Me.chkAlarm.Name = "chkAlarm"
        Me.chkAlarm.Size = New System.Drawing.Size(53, 16)
        Me.chkAlarm.TabIndex = 3
        Me.chkAlarm.Text = "Alarm"
        Me.chkAlarm.UseVisualStyleBackColor = True
        '
        'btnApplyMotion
        '
        Me.btnApplyMotion.Location = New System.Drawing.Point(294, 420)
        Me.btnApplyMotion.Name = "btnApplyMotion"
        Me.btnApplyMotion.Size = New System.Drawing.Size(100, 27)
        Me.btnApplyMotion.TabIndex = 6
        Me.btnApplyMotion.Text = "Apply"
        Me.btnApplyMotion.UseVisualStyleBackColor = True
        '
        'palRecord
        '
        Me.palRecord.Controls.Add(Me.grpEnableRecycleRecording)
        Me.palRecord.Controls.Add(Me.btnApplyRecording)
        Me.palRecord.Controls.Add(Me.grpReservedHDDSpaceforEachCamera)
        Me.palRecord.Controls.Add(Me.grpEachRecordingFileSize)
        Me.palRecord.Controls.Add(Me.grpRecordPath)
        Me.palRecord.Location = New System.Drawing.Point(6, 14)
        Me.palRecord.Name = "palRecord"
        Me.palRecord.Size = New System.Drawing.Size(397, 458)
        Me.palRecord.TabIndex = 4
        '
        'grpEnableRecycleRecording
        '
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle16)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle15)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle14)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle13)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle12)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle11)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle10)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle9)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle8)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle7)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle6)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle5)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle4)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle3)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle2)
        Me.grpEnableRecycleRecording.Controls.Add(Me.chkRecycle1)
        Me.grpEnableRecycleRecording.Location = New System.Drawing.Point(10, 263)
        Me.grpEnableRecycleRecording.Name = "grpEnableRecycleRecording"
        Me.grpEnableRecycleRecording.Size = New System.Drawing.Size(375, 149)
        Me.grpEnableRecycleRecording.TabIndex = 6
        Me.grpEnableRecycleRecording.TabStop = False
        Me.grpEnableRecycleRecording.Text = "Enable Recycle Recording"
        '
        'chkRecycle16
        '
        Me.chkRecycle16.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle16.BackColor = System.Drawing.Color.White
        Me.chkRecycle16.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle16.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle16.Location = New System.Drawing.Point(278, 109)
        Me.chkRecycle16.Name = "chkRecycle16"
        Me.chkRecycle16.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle16.TabIndex = 15
        Me.chkRecycle16.Text = "Cam16"
        Me.chkRecycle16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle16.UseVisualStyleBackColor = False
        '
        'chkRecycle15
        '
        Me.chkRecycle15.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle15.BackColor = System.Drawing.Color.White
        Me.chkRecycle15.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle15.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle15.Location = New System.Drawing.Point(278, 79)
        Me.chkRecycle15.Name = "chkRecycle15"
        Me.chkRecycle15.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle15.TabIndex = 14
        Me.chkRecycle15.Text = "Cam15"
        Me.chkRecycle15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle15.UseVisualStyleBackColor = False
        '
        'chkRecycle14
        '
        Me.chkRecycle14.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle14.BackColor = System.Drawing.Color.White
        Me.chkRecycle14.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle14.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle14.Location = New System.Drawing.Point(277, 52)
        Me.chkRecycle14.Name = "chkRecycle14"
        Me.chkRecycle14.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle14.TabIndex = 13
        Me.chkRecycle14.Text = "Cam14"
        Me.chkRecycle14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle14.UseVisualStyleBackColor = False
        '
        'chkRecycle13
        '
        Me.chkRecycle13.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle13.BackColor = System.Drawing.Color.White
        Me.chkRecycle13.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle13.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle13.Location = New System.Drawing.Point(277, 23)
        Me.chkRecycle13.Name = "chkRecycle13"
        Me.chkRecycle13.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle13.TabIndex = 12
        Me.chkRecycle13.Text = "Cam13"
        Me.chkRecycle13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle13.UseVisualStyleBackColor = False
        '
        'chkRecycle12
        '
        Me.chkRecycle12.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle12.BackColor = System.Drawing.Color.White
        Me.chkRecycle12.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle12.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle12.Location = New System.Drawing.Point(194, 109)
        Me.chkRecycle12.Name = "chkRecycle12"
        Me.chkRecycle12.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle12.TabIndex = 11
        Me.chkRecycle12.Text = "Cam12"
        Me.chkRecycle12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle12.UseVisualStyleBackColor = False
        '
        'chkRecycle11
        '
        Me.chkRecycle11.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle11.BackColor = System.Drawing.Color.White
        Me.chkRecycle11.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle11.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle11.Location = New System.Drawing.Point(194, 79)
        Me.chkRecycle11.Name = "chkRecycle11"
        Me.chkRecycle11.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle11.TabIndex = 10
        Me.chkRecycle11.Text = "Cam11"
        Me.chkRecycle11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle11.UseVisualStyleBackColor = False
        '
        'chkRecycle10
        '
        Me.chkRecycle10.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle10.BackColor = System.Drawing.Color.White
        Me.chkRecycle10.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle10.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle10.Location = New System.Drawing.Point(193, 52)
        Me.chkRecycle10.Name = "chkRecycle10"
        Me.chkRecycle10.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle10.TabIndex = 9
        Me.chkRecycle10.Text = "Cam10"
        Me.chkRecycle10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle10.UseVisualStyleBackColor = False
        '
        'chkRecycle9
        '
        Me.chkRecycle9.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle9.BackColor = System.Drawing.Color.White
        Me.chkRecycle9.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle9.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle9.Location = New System.Drawing.Point(193, 23)
        Me.chkRecycle9.Name = "chkRecycle9"
        Me.chkRecycle9.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle9.TabIndex = 8
        Me.chkRecycle9.Text = "Cam9"
        Me.chkRecycle9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle9.UseVisualStyleBackColor = False
        '
        'chkRecycle8
        '
        Me.chkRecycle8.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle8.BackColor = System.Drawing.Color.White
        Me.chkRecycle8.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle8.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle8.Location = New System.Drawing.Point(106, 109)
        Me.chkRecycle8.Name = "chkRecycle8"
        Me.chkRecycle8.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle8.TabIndex = 7
        Me.chkRecycle8.Text = "Cam8"
        Me.chkRecycle8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle8.UseVisualStyleBackColor = False
        '
        'chkRecycle7
        '
        Me.chkRecycle7.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle7.BackColor = System.Drawing.Color.White
        Me.chkRecycle7.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle7.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle7.Location = New System.Drawing.Point(106, 79)
        Me.chkRecycle7.Name = "chkRecycle7"
        Me.chkRecycle7.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle7.TabIndex = 6
        Me.chkRecycle7.Text = "Cam7"
        Me.chkRecycle7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle7.UseVisualStyleBackColor = False
        '
        'chkRecycle6
        '
        Me.chkRecycle6.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle6.BackColor = System.Drawing.Color.White
        Me.chkRecycle6.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle6.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle6.Location = New System.Drawing.Point(105, 52)
        Me.chkRecycle6.Name = "chkRecycle6"
        Me.chkRecycle6.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle6.TabIndex = 5
        Me.chkRecycle6.Text = "Cam6"
        Me.chkRecycle6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle6.UseVisualStyleBackColor = False
        '
        'chkRecycle5
        '
        Me.chkRecycle5.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle5.BackColor = System.Drawing.Color.White
        Me.chkRecycle5.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle5.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle5.Location = New System.Drawing.Point(105, 23)
        Me.chkRecycle5.Name = "chkRecycle5"
        Me.chkRecycle5.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle5.TabIndex = 4
        Me.chkRecycle5.Text = "Cam5"
        Me.chkRecycle5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle5.UseVisualStyleBackColor = False
        '
        'chkRecycle4
        '
        Me.chkRecycle4.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle4.BackColor = System.Drawing.Color.White
        Me.chkRecycle4.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle4.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle4.Location = New System.Drawing.Point(18, 109)
        Me.chkRecycle4.Name = "chkRecycle4"
        Me.chkRecycle4.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle4.TabIndex = 3
        Me.chkRecycle4.Text = "Cam4"
        Me.chkRecycle4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle4.UseVisualStyleBackColor = False
        '
        'chkRecycle3
        '
        Me.chkRecycle3.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle3.BackColor = System.Drawing.Color.White
        Me.chkRecycle3.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkRecycle3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle3.Location = New System.Drawing.Point(18, 79)
        Me.chkRecycle3.Name = "chkRecycle3"
        Me.chkRecycle3.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle3.TabIndex = 2
        Me.chkRecycle3.Text = "Cam3"
        Me.chkRecycle3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle3.UseVisualStyleBackColor = False
        '
        'chkRecycle2
        '
        Me.chkRecycle2.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle2.BackColor = System.Drawing.Color.White
        Me.chkRecycle2.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkRecycle2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle2.Location = New System.Drawing.Point(17, 52)
        Me.chkRecycle2.Name = "chkRecycle2"
        Me.chkRecycle2.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle2.TabIndex = 1
        Me.chkRecycle2.Text = "Cam2"
        Me.chkRecycle2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle2.UseVisualStyleBackColor = False
        '
        'chkRecycle1
        '
        Me.chkRecycle1.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRecycle1.BackColor = System.Drawing.Color.White
        Me.chkRecycle1.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkRecycle1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRecycle1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRecycle1.Location = New System.Drawing.Point(17, 23)
        Me.chkRecycle1.Name = "chkRecycle1"
        Me.chkRecycle1.Size = New System.Drawing.Size(78, 23)
        Me.chkRecycle1.TabIndex = 0
        Me.chkRecycle1.Text = "Cam1"
        Me.chkRecycle1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRecycle1.UseVisualStyleBackColor = False
        '
        'btnApplyRecording
        '
        Me.btnApplyRecording.Location = New System.Drawing.Point(294, 420)
        Me.btnApplyRecording.Name = "btnApplyRecording"
        Me.btnApplyRecording.Size = New System.Drawing.Size(100, 27)
        Me.btnApplyRecording.TabIndex = 5
        Me.btnApplyRecording.Text = "Apply"
        Me.btnApplyRecording.UseVisualStyleBackColor = True
        '
        'grpReservedHDDSpaceforEachCamera
        '
        Me.grpReservedHDDSpaceforEachCamera.Controls.Add(Me.lblFreeSpace)
        Me.grpReservedHDDSpaceforEachCamera.Controls.Add(Me.lblHDFreeSpace)
        Me.grpReservedHDDSpaceforEachCamera.Controls.Add(Me.nudRecycleSize)
        Me.grpReservedHDDSpaceforEachCamera.Controls.Add(Me.lblMB2)
        Me.grpReservedHDDSpaceforEachCamera.Location = New System.Drawing.Point(10, 154)
        Me.grpReservedHDDSpaceforEachCamera.Name = "grpReservedHDDSpaceforEachCamera"
        Me.grpReservedHDDSpaceforEachCamera.Size = New System.Drawing.Size(378, 95)
        Me.grpReservedHDDSpaceforEachCamera.TabIndex = 4
        Me.grpReservedHDDSpaceforEachCamera.TabStop = False
        Me.grpReservedHDDSpaceforEachCamera.Text = "Reserved HDD space for each camera"
        '
        'lblFreeSpace
        '
        Me.lblFreeSpace.AutoSize = True
        Me.lblFreeSpace.Location = New System.Drawing.Point(155, 68)
        Me.lblFreeSpace.Name = "lblFreeSpace"
        Me.lblFreeSpace.Size = New System.Drawing.Size(44, 12)
        Me.lblFreeSpace.TabIndex = 9
        Me.lblFreeSpace.Text = "000 MB"
        '
        'lblHDFreeSpace
        '
        Me.lblHDFreeSpace.AutoSize = True
        Me.lblHDFreeSpace.Location = New System.Drawing.Point(12, 68)
        Me.lblHDFreeSpace.Name = "lblHDFreeSpace"
        Me.lblHDFreeSpace.Size = New System.Drawing.Size(83, 12)
        Me.lblHDFreeSpace.TabIndex = 8
        Me.lblHDFreeSpace.Text = "HDD Free space:"
        '
        'nudRecycleSize
        '
        Me.nudRecycleSize.Location = New System.Drawing.Point(10, 22)
        Me.nudRecycleSize.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudRecycleSize.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudRecycleSize.Name = "nudRecycleSize"
        Me.nudRecycleSize.Size = New System.Drawing.Size(114, 22)
        Me.nudRecycleSize.TabIndex = 7
        Me.nudRecycleSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudRecycleSize.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblMB2
        '
        Me.lblMB2.Location = New System.Drawing.Point(155, 30)
        Me.lblMB2.Name = "lblMB2"
        Me.lblMB2.Size = New System.Drawing.Size(35, 15)
        Me.lblMB2.TabIndex = 6
        Me.lblMB2.Text = "MB"
        '
        'grpEachRecordingFileSize
        '
        Me.grpEachRecordingFileSize.Controls.Add(Me.lblMB1)
        Me.grpEachRecordingFileSize.Controls.Add(Me.cboFileSize)
        Me.grpEachRecordingFileSize.Location = New System.Drawing.Point(10, 96)
        Me.grpEachRecordingFileSize.Name = "grpEachRecordingFileSize"
        Me.grpEachRecordingFileSize.Size = New System.Drawing.Size(378, 50)
        Me.grpEachRecordingFileSize.TabIndex = 1
        Me.grpEachRecordingFileSize.TabStop = False
        Me.grpEachRecordingFileSize.Text = "Each Recording File Size"
        '
        'lblMB1
        '
        Me.lblMB1.Location = New System.Drawing.Point(154, 31)
        Me.lblMB1.Name = "lblMB1"
        Me.lblMB1.Size = New System.Drawing.Size(35, 17)
        Me.lblMB1.TabIndex = 1
        Me.lblMB1.Text = "MB"
        '
        'cboFileSize
        '
        Me.cboFileSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFileSize.FormattingEnabled = True
        Me.cboFileSize.Location = New System.Drawing.Point(10, 25)
        Me.cboFileSize.Name = "cboFileSize"
        Me.cboFileSize.Size = New System.Drawing.Size(114, 20)
        Me.cboFileSize.TabIndex = 0
        '
        'grpRecordPath
        '
        Me.grpRecordPath.Controls.Add(Me.btnRecodPathBrowse)
        Me.grpRecordPath.Controls.Add(Me.lblRecordPath)
        Me.grpRecordPath.Location = New System.Drawing.Point(8, 7)
        Me.grpRecordPath.Name = "grpRecordPath"
        Me.grpRecordPath.Size = New System.Drawing.Size(378, 81)
        Me.grpRecordPath.TabIndex = 0
        Me.grpRecordPath.TabStop = False
        Me.grpRecordPath.Text = "Recording File Path"
        '
        'btnRecodPathBrowse
        '
        Me.btnRecodPathBrowse.Location = New System.Drawing.Point(258, 49)
        Me.btnRecodPathBrowse.Name = "btnRecodPathBrowse"
        Me.btnRecodPathBrowse.Size = New System.Drawing.Size(109, 22)
        Me.btnRecodPathBrowse.TabIndex = 1
        Me.btnRecodPathBrowse.Text = "Browse"
        Me.btnRecodPathBrowse.UseVisualStyleBackColor = True
        '
        'lblRecordPath
        '
        Me.lblRecordPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRecordPath.Location = New System.Drawing.Point(12, 16)
        Me.lblRecordPath.Name = "lblRecordPath"
        Me.lblRecordPath.Size = New System.Drawing.Size(354, 26)
        Me.lblRecordPath.TabIndex = 0
        Me.lblRecordPath.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'palCameraConfig
        '
        Me.palCameraConfig.Controls.Add(Me.lvCameraConfig)
        Me.palCameraConfig.Controls.Add(Me.btnLinkWebPage)
        Me.palCameraConfig.Location = New System.Drawing.Point(6, 14)
        Me.palCameraConfig.Name = "palCameraConfig"
        Me.palCameraConfig.Size = New System.Drawing.Size(397, 458)
        Me.palCameraConfig.TabIndex = 54
        '
        'lvCameraConfig
        '
        Me.lvCameraConfig.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvCameraConfig.Font = New System.Drawing.Font("MS Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvCameraConfig.FullRowSelect = True
        Me.lvCameraConfig.GridLines = True
        Me.lvCameraConfig.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvCameraConfig.HideSelection = False
        Me.lvCameraConfig.Location = New System.Drawing.Point(12, 7)
        Me.lvCameraConfig.Name = "lvCameraConfig"
        Me.lvCameraConfig.Size = New System.Drawing.Size(373, 328)
        Me.lvCameraConfig.TabIndex = 10
        Me.lvCameraConfig.UseCompatibleStateImageBehavior = False
        Me.lvCameraConfig.View = System.Windows.Forms.View.Details
        '
        'btnLinkWebPage
        '
        Me.btnLinkWebPage.Location = New System.Drawing.Point(263, 341)
        Me.btnLinkWebPage.Name = "btnLinkWebPage"
        Me.btnLinkWebPage.Size = New System.Drawing.Size(122, 24)
        Me.btnLinkWebPage.TabIndex = 9
        Me.btnLinkWebPage.Text = "Link web page"
        Me.btnLinkWebPage.UseVisualStyleBackColor = True
        '
        'palCameraList
        '
        Me.palCameraList.Controls.Add(Me.btnRefresh)
        Me.palCameraList.Controls.Add(Me.grpProfile)
        Me.palCameraList.Controls.Add(Me.btnDeleteCamera)
        Me.palCameraList.Controls.Add(Me.btnAddCamera)
        Me.palCameraList.Controls.Add(Me.lvCamList)
        Me.palCameraList.Location = New System.Drawing.Point(6, 14)
        Me.palCameraList.Name = "palCameraList"
        Me.palCameraList.Size = New System.Drawing.Size(397, 458)
        Me.palCameraList.TabIndex = 3
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(11, 285)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(122, 24)
        Me.btnRefresh.TabIndex = 12
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'grpProfile
        '
        Me.grpProfile.Controls.Add(Me.btnLoad)
        Me.grpProfile.Controls.Add(Me.btnSaveAs)
        Me.grpProfile.Controls.Add(Me.btnSave)
        Me.grpProfile.Controls.Add(Me.lblProfile)
        Me.grpProfile.Controls.Add(Me.chkResumeRecord)
        Me.grpProfile.Location = New System.Drawing.Point(12, 321)
        Me.grpProfile.Name = "grpProfile"
        Me.grpProfile.Size = New System.Drawing.Size(374, 120)
        Me.grpProfile.TabIndex = 11
        Me.grpProfile.TabStop = False
        Me.grpProfile.Text = "Profile"
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(88, 51)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(93, 36)
        Me.btnLoad.TabIndex = 16
        Me.btnLoad.Text = "Load"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'btnSaveAs
        '
        Me.btnSaveAs.Location = New System.Drawing.Point(181, 51)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(93, 36)
        Me.btnSaveAs.TabIndex = 15
        Me.btnSaveAs.Text = "Save as"
        Me.btnSaveAs.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(275, 51)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(93, 36)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblProfile
        '
        Me.lblProfile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfile.Location = New System.Drawing.Point(11, 20)
        Me.lblProfile.Name = "lblProfile"
        Me.lblProfile.Size = New System.Drawing.Size(357, 25)
        Me.lblProfile.TabIndex = 13
        Me.lblProfile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkResumeRecord
        '
        Me.chkResumeRecord.AutoSize = True
        Me.chkResumeRecord.Location = New System.Drawing.Point(6, 98)
        Me.chkResumeRecord.Name = "chkResumeRecord"
        Me.chkResumeRecord.Size = New System.Drawing.Size(195, 16)
        Me.chkResumeRecord.TabIndex = 12
        Me.chkResumeRecord.Text = "Resume last time's state of recording."
        Me.chkResumeRecord.UseVisualStyleBackColor = True
        Me.chkResumeRecord.Visible = False
        '
        'btnDeleteCamera
        '
        Me.btnDeleteCamera.Location = New System.Drawing.Point(137, 285)
        Me.btnDeleteCamera.Name = "btnDeleteCamera"
        Me.btnDeleteCamera.Size = New System.Drawing.Size(122, 24)
        Me.btnDeleteCamera.TabIndex = 10
        Me.btnDeleteCamera.Text = "Delete Camera"
        Me.btnDeleteCamera.UseVisualStyleBackColor = True
        '
        'btnAddCamera
        '
        Me.btnAddCamera.Location = New System.Drawing.Point(264, 285)
        Me.btnAddCamera.Name = "btnAddCamera"
        Me.btnAddCamera.Size = New System.Drawing.Size(122, 24)
        Me.btnAddCamera.TabIndex = 9
        Me.btnAddCamera.Text = "Add New Camera"
        Me.btnAddCamera.UseVisualStyleBackColor = True
        '
        'lvCamList
        '
        Me.lvCamList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvCamList.Font = New System.Drawing.Font("MS Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvCamList.FullRowSelect = True
        Me.lvCamList.GridLines = True
        Me.lvCamList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvCamList.HideSelection = False
        Me.lvCamList.Location = New System.Drawing.Point(12, 7)
        Me.lvCamList.Name = "lvCamList"
        Me.lvCamList.Size = New System.Drawing.Size(373, 272)
        Me.lvCamList.TabIndex = 8
        Me.lvCamList.UseCompatibleStateImageBehavior = False
        Me.lvCamList.View = System.Windows.Forms.View.Details
        '
        'palEMail
        '
        Me.palEMail.Controls.Add(Me.txtMailSubject)
        Me.palEMail.Controls.Add(Me.lblSubject)
        Me.palEMail.Controls.Add(Me.txtMailPWD)
        Me.palEMail.Controls.Add(Me.lblPassword)
        Me.palEMail.Controls.Add(Me.txtMailID)
        Me.palEMail.Controls.Add(Me.lblUserName)
        Me.palEMail.Controls.Add(Me.txtMailTo)
        Me.palEMail.Controls.Add(Me.lblMailTo)
        Me.palEMail.Controls.Add(Me.txtMailFrom)
        Me.palEMail.Controls.Add(Me.lblMailFrom)
        Me.palEMail.Controls.Add(Me.txtMailHost)
        Me.palEMail.Controls.Add(Me.lblMailServer)
        Me.palEMail.Controls.Add(Me.btnApplyMail)
        Me.palEMail.Location = New System.Drawing.Point(6, 14)
        Me.palEMail.Name = "palEMail"
        Me.palEMail.Size = New System.Drawing.Size(397, 458)
        Me.palEMail.TabIndex = 37
        '
        'txtMailSubject
        '
        Me.txtMailSubject.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtMailSubject.Location = New System.Drawing.Point(11, 376)
        Me.txtMailSubject.MaxLength = 64
        Me.txtMailSubject.Name = "txtMailSubject"
        Me.txtMailSubject.Size = New System.Drawing.Size(372, 22)
        Me.txtMailSubject.TabIndex = 18
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Location = New System.Drawing.Point(11, 353)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(42, 12)
        Me.lblSubject.TabIndex = 17
        Me.lblSubject.Text = "Subject:"
        '
        'txtMailPWD
        '
        Me.txtMailPWD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMailPWD.Location = New System.Drawing.Point(13, 306)
        Me.txtMailPWD.MaxLength = 64
        Me.txtMailPWD.Name = "txtMailPWD"
        Me.txtMailPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMailPWD.Size = New System.Drawing.Size(372, 22)
        Me.txtMailPWD.TabIndex = 16
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(13, 283)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(51, 12)
        Me.lblPassword.TabIndex = 15
        Me.lblPassword.Text = "Password:"
        '
        'txtMailID
        '
        Me.txtMailID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMailID.Location = New System.Drawing.Point(12, 237)
        Me.txtMailID.MaxLength = 64
        Me.txtMailID.Name = "txtMailID"
        Me.txtMailID.Size = New System.Drawing.Size(372, 22)
        Me.txtMailID.TabIndex = 14
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Location = New System.Drawing.Point(12, 214)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(59, 12)
        Me.lblUserName.TabIndex = 13
        Me.lblUserName.Text = "User Name:"
        '
        'txtMailTo
        '
        Me.txtMailTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMailTo.Location = New System.Drawing.Point(10, 169)
        Me.txtMailTo.MaxLength = 250
        Me.txtMailTo.Name = "txtMailTo"
        Me.txtMailTo.Size = New System.Drawing.Size(372, 22)
        Me.txtMailTo.TabIndex = 12
        '
        'lblMailTo
        '
        Me.lblMailTo.AutoSize = True
        Me.lblMailTo.Location = New System.Drawing.Point(10, 146)
        Me.lblMailTo.Name = "lblMailTo"
        Me.lblMailTo.Size = New System.Drawing.Size(45, 12)
        Me.lblMailTo.TabIndex = 11
        Me.lblMailTo.Text = "Mail To:"
        '
        'txtMailFrom
        '
        Me.txtMailFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMailFrom.Location = New System.Drawing.Point(10, 101)
        Me.txtMailFrom.MaxLength = 250
        Me.txtMailFrom.Name = "txtMailFrom"
        Me.txtMailFrom.Size = New System.Drawing.Size(372, 22)
        Me.txtMailFrom.TabIndex = 10
        '
        'lblMailFrom
        '
        Me.lblMailFrom.AutoSize = True
        Me.lblMailFrom.Location = New System.Drawing.Point(10, 78)
        Me.lblMailFrom.Name = "lblMailFrom"
        Me.lblMailFrom.Size = New System.Drawing.Size(57, 12)
        Me.lblMailFrom.TabIndex = 9
        Me.lblMailFrom.Text = "Mail From:"
        '
        'txtMailHost
        '
        Me.txtMailHost.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMailHost.Location = New System.Drawing.Point(11, 36)
        Me.txtMailHost.MaxLength = 250
        Me.txtMailHost.Name = "txtMailHost"
        Me.txtMailHost.Size = New System.Drawing.Size(372, 22)
        Me.txtMailHost.TabIndex = 8
        '
        'lblMailServer
        '
        Me.lblMailServer.AutoSize = True
        Me.lblMailServer.Location = New System.Drawing.Point(11, 13)
        Me.lblMailServer.Name = "lblMailServer"
        Me.lblMailServer.Size = New System.Drawing.Size(62, 12)
        Me.lblMailServer.TabIndex = 7
        Me.lblMailServer.Text = "Mail Server:"
        '
        'btnApplyMail
        '
        Me.btnApplyMail.Location = New System.Drawing.Point(294, 420)
        Me.btnApplyMail.Name = "btnApplyMail"
        Me.btnApplyMail.Size = New System.Drawing.Size(100, 27)
        Me.btnApplyMail.TabIndex = 6
        Me.btnApplyMail.Text = "Apply"
        Me.btnApplyMail.UseVisualStyleBackColor = True
        '
        'palSchedule
        '
        Me.palSchedule.BackColor = System.Drawing.Color.Transparent
        Me.palSchedule.Controls.Add(Me.tabSchedule)
        Me.palSchedule.Controls.Add(Me.cboSchedule)
        Me.palSchedule.Controls.Add(Me.btnApplySchedule)
        Me.palSchedule.Location = New System.Drawing.Point(6, 14)
        Me.palSchedule.Name = "palSchedule"
        Me.palSchedule.Size = New System.Drawing.Size(397, 458)
        Me.palSchedule.TabIndex = 14
        '
        'tabSchedule
        '
        Me.tabSchedule.Controls.Add(Me.TabDates)
        Me.tabSchedule.Controls.Add(Me.TabDays)
        Me.tabSchedule.Location = New System.Drawing.Point(0, 28)
        Me.tabSchedule.Name = "tabSchedule"
        Me.tabSchedule.SelectedIndex = 0
        Me.tabSchedule.Size = New System.Drawing.Size(397, 392)
        Me.tabSchedule.TabIndex = 8
        '
        'TabDates
        '
        Me.TabDates.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabDates.Controls.Add(Me.BtnDelDatesSchedule)
        Me.TabDates.Controls.Add(Me.BtnAddDatesSchedule)
        Me.TabDates.Controls.Add(Me.lvDatesSchedule)
        Me.TabDates.Location = New System.Drawing.Point(4, 21)
        Me.TabDates.Name = "TabDates"
        Me.TabDates.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDates.Size = New System.Drawing.Size(389, 367)
        Me.TabDates.TabIndex = 0
        Me.TabDates.Text = "Dates"
        '
        'BtnDelDatesSchedule
        '
        Me.BtnDelDatesSchedule.Location = New System.Drawing.Point(189, 338)
        Me.BtnDelDatesSchedule.Name = "BtnDelDatesSchedule"
        Me.BtnDelDatesSchedule.Size = New System.Drawing.Size(95, 25)
        Me.BtnDelDatesSchedule.TabIndex = 13
        Me.BtnDelDatesSchedule.Text = "Delete"
        Me.BtnDelDatesSchedule.UseVisualStyleBackColor = True
        '
        'BtnAddDatesSchedule
        '
        Me.BtnAddDatesSchedule.Location = New System.Drawing.Point(291, 338)
        Me.BtnAddDatesSchedule.Name = "BtnAddDatesSchedule"
        Me.BtnAddDatesSchedule.Size = New System.Drawing.Size(95, 25)
        Me.BtnAddDatesSchedule.TabIndex = 12
        Me.BtnAddDatesSchedule.Text = "Add"
        Me.BtnAddDatesSchedule.UseVisualStyleBackColor = True
        '
        'lvDatesSchedule
        '
        Me.lvDatesSchedule.FullRowSelect = True
        Me.lvDatesSchedule.GridLines = True
        Me.lvDatesSchedule.HideSelection = False
        Me.lvDatesSchedule.Location = New System.Drawing.Point(10, 9)
        Me.lvDatesSchedule.Name = "lvDatesSchedule"
        Me.lvDatesSchedule.Size = New System.Drawing.Size(371, 323)
        Me.lvDatesSchedule.TabIndex = 0
        Me.lvDatesSchedule.UseCompatibleStateImageBehavior = False
        Me.lvDatesSchedule.View = System.Windows.Forms.View.Details
        '
        'TabDays
        '
        Me.TabDays.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabDays.Controls.Add(Me.btnClearTemp)
        Me.TabDays.Controls.Add(Me.lvDaysSchedule)
        Me.TabDays.Controls.Add(Me.btnFetchTemp)
        Me.TabDays.Controls.Add(Me.btnPasteTemp)
        Me.TabDays.Controls.Add(Me.tabDaysSchedule)
        Me.TabDays.Location = New System.Drawing.Point(4, 21)
        Me.TabDays.Name = "TabDays"
        Me.TabDays.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDays.Size = New System.Drawing.Size(389, 367)
        Me.TabDays.TabIndex = 1
        Me.TabDays.Text = "Days"
        '
        'btnClearTemp
        '
        Me.btnClearTemp.Location = New System.Drawing.Point(279, 323)
        Me.btnClearTemp.Name = "btnClearTemp"
        Me.btnClearTemp.Size = New System.Drawing.Size(107, 36)
        Me.btnClearTemp.TabIndex = 10
        Me.btnClearTemp.Text = "Clear"
        Me.btnClearTemp.UseVisualStyleBackColor = True
        '
        'lvDaysSchedule
        '
        Me.lvDaysSchedule.CheckBoxes = True
        Me.lvDaysSchedule.Location = New System.Drawing.Point(0, 37)
        Me.lvDaysSchedule.Name = "lvDaysSchedule"
        Me.lvDaysSchedule.Size = New System.Drawing.Size(386, 282)
        Me.lvDaysSchedule.TabIndex = 9
        Me.lvDaysSchedule.UseCompatibleStateImageBehavior = False
        Me.lvDaysSchedule.View = System.Windows.Forms.View.List
        '
        'btnFetchTemp
        '
        Me.btnFetchTemp.Location = New System.Drawing.Point(3, 323)
        Me.btnFetchTemp.Name = "btnFetchTemp"
        Me.btnFetchTemp.Size = New System.Drawing.Size(107, 36)
        Me.btnFetchTemp.TabIndex = 8
        Me.btnFetchTemp.Text = "Fetch Template"
        Me.btnFetchTemp.UseVisualStyleBackColor = True
        '
        'btnPasteTemp
        '
        Me.btnPasteTemp.Location = New System.Drawing.Point(112, 323)
        Me.btnPasteTemp.Name = "btnPasteTemp"
        Me.btnPasteTemp.Size = New System.Drawing.Size(107, 36)
        Me.btnPasteTemp.TabIndex = 7
        Me.btnPasteTemp.Text = "Paste Template"
        Me.btnPasteTemp.UseVisualStyleBackColor = True
        '
        'tabDaysSchedule
        '
        Me.tabDaysSchedule.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tabDaysSchedule.Controls.Add(Me.TabPage1)
        Me.tabDaysSchedule.Controls.Add(Me.TabPage2)
        Me.tabDaysSchedule.Controls.Add(Me.TabPage3)
        Me.tabDaysSchedule.Controls.Add(Me.TabPage4)
        Me.tabDaysSchedule.Controls.Add(Me.TabPage5)
        Me.tabDaysSchedule.Controls.Add(Me.TabPage6)
        Me.tabDaysSchedule.Controls.Add(Me.TabPage7)
        Me.tabDaysSchedule.ItemSize = New System.Drawing.Size(30, 20)
        Me.tabDaysSchedule.Location = New System.Drawing.Point(16, 7)
        Me.tabDaysSchedule.Multiline = True
        Me.tabDaysSchedule.Name = "tabDaysSchedule"
        Me.tabDaysSchedule.SelectedIndex = 0
        Me.tabDaysSchedule.Size = New System.Drawing.Size(362, 29)
        Me.tabDaysSchedule.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(354, 1)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Sun"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(354, 1)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Mon"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(354, 1)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Tue"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(354, 1)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Wed"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(354, 1)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Thu"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(354, 1)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Fri"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(354, 1)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Sat"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'cboSchedule
        '
        Me.cboSchedule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSchedule.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboSchedule.FormattingEnabled = True
        Me.cboSchedule.Location = New System.Drawing.Point(0, 2)
        Me.cboSchedule.Name = "cboSchedule"
        Me.cboSchedule.Size = New System.Drawing.Size(397, 20)
        Me.cboSchedule.TabIndex = 7
        '
        'btnApplySchedule
        '
        Me.btnApplySchedule.Location = New System.Drawing.Point(294, 420)
        Me.btnApplySchedule.Name = "btnApplySchedule"
        Me.btnApplySchedule.Size = New System.Drawing.Size(100, 27)
        Me.btnApplySchedule.TabIndex = 6
        Me.btnApplySchedule.Text = "Apply"
        Me.btnApplySchedule.UseVisualStyleBackColor = True
        '
        'palAccount
        '
        Me.palAccount.Controls.Add(Me.lblAccount)
        Me.palAccount.Controls.Add(Me.grpAdmin)
        Me.palAccount.Controls.Add(Me.btnApplyAccount)
        Me.palAccount.Location = New System.Drawing.Point(6, 14)
        Me.palAccount.Name = "palAccount"
        Me.palAccount.Size = New System.Drawing.Size(397, 458)
        Me.palAccount.TabIndex = 55
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.Location = New System.Drawing.Point(13, 180)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(0, 12)
        Me.lblAccount.TabIndex = 8
        '
        'grpAdmin
        '
        Me.grpAdmin.Controls.Add(Me.txtAdminPWD)
        Me.grpAdmin.Controls.Add(Me.lblAdminPWD)
        Me.grpAdmin.Controls.Add(Me.txtAdminID)
        Me.grpAdmin.Controls.Add(Me.lblAdminID)
        Me.grpAdmin.Location = New System.Drawing.Point(9, 15)
        Me.grpAdmin.Name = "grpAdmin"
        Me.grpAdmin.Size = New System.Drawing.Size(384, 154)
        Me.grpAdmin.TabIndex = 7
        Me.grpAdmin.TabStop = False
        Me.grpAdmin.Text = "Administrator"
        '
        'txtAdminPWD
        '
        Me.txtAdminPWD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAdminPWD.Location = New System.Drawing.Point(18, 109)
        Me.txtAdminPWD.MaxLength = 12
        Me.txtAdminPWD.Name = "txtAdminPWD"
        Me.txtAdminPWD.Size = New System.Drawing.Size(347, 22)
        Me.txtAdminPWD.TabIndex = 14
        Me.txtAdminPWD.UseSystemPasswordChar = True
        '
        'lblAdminPWD
        '
        Me.lblAdminPWD.AutoSize = True
        Me.lblAdminPWD.Location = New System.Drawing.Point(18, 86)
        Me.lblAdminPWD.Name = "lblAdminPWD"
        Me.lblAdminPWD.Size = New System.Drawing.Size(51, 12)
        Me.lblAdminPWD.TabIndex = 13
        Me.lblAdminPWD.Text = "Password:"
        '
        'txtAdminID
        '
        Me.txtAdminID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAdminID.Location = New System.Drawing.Point(19, 44)
        Me.txtAdminID.MaxLength = 12
        Me.txtAdminID.Name = "txtAdminID"
        Me.txtAdminID.Size = New System.Drawing.Size(347, 22)
        Me.txtAdminID.TabIndex = 12
        '
        'lblAdminID
        '
        Me.lblAdminID.AutoSize = True
        Me.lblAdminID.Location = New System.Drawing.Point(19, 21)
        Me.lblAdminID.Name = "lblAdminID"
        Me.lblAdminID.Size = New System.Drawing.Size(20, 12)
        Me.lblAdminID.TabIndex = 11
        Me.lblAdminID.Text = "ID:"
        '
        'btnApplyAccount
        '
        Me.btnApplyAccount.Location = New System.Drawing.Point(294, 420)
        Me.btnApplyAccount.Name = "btnApplyAccount"
        Me.btnApplyAccount.Size = New System.Drawing.Size(100, 27)
        Me.btnApplyAccount.TabIndex = 6
        Me.btnApplyAccount.Text = "Apply"
        Me.btnApplyAccount.UseVisualStyleBackColor = True
        '
        'palAudio
        '
        Me.palAudio.Controls.Add(Me.chkCameraAudio)
        Me.palAudio.Controls.Add(Me.cboCameraAudio)
        Me.palAudio.Controls.Add(Me.btnApplyCameraAudio)
        Me.palAudio.Location = New System.Drawing.Point(6, 14)
        Me.palAudio.Name = "palAudio"
        Me.palAudio.Size = New System.Drawing.Size(397, 458)
        Me.palAudio.TabIndex = 16
        '
        'chkCameraAudio
        '
        Me.chkCameraAudio.AutoSize = True
        Me.chkCameraAudio.Location = New System.Drawing.Point(35, 72)
        Me.chkCameraAudio.Name = "chkCameraAudio"
        Me.chkCameraAudio.Size = New System.Drawing.Size(85, 16)
        Me.chkCameraAudio.TabIndex = 10
        Me.chkCameraAudio.Text = "Enable audio"
        Me.chkCameraAudio.UseVisualStyleBackColor = True
        '
        'cboCameraAudio
        '
        Me.cboCameraAudio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCameraAudio.FormattingEnabled = True
        Me.cboCameraAudio.Location = New System.Drawing.Point(16, 18)
        Me.cboCameraAudio.Name = "cboCameraAudio"
        Me.cboCameraAudio.Size = New System.Drawing.Size(362, 20)
        Me.cboCameraAudio.TabIndex = 9
        '
        'btnApplyCameraAudio
        '
        Me.btnApplyCameraAudio.Location = New System.Drawing.Point(294, 420)
        Me.btnApplyCameraAudio.Name = "btnApplyCameraAudio"
        Me.btnApplyCameraAudio.Size = New System.Drawing.Size(100, 27)
        Me.btnApplyCameraAudio.TabIndex = 6
        Me.btnApplyCameraAudio.Text = "Apply"
        Me.btnApplyCameraAudio.UseVisualStyleBackColor = True
        '
        'palOther
        '
        Me.palOther.Controls.Add(Me.btnApplyOther)
        Me.palOther.Controls.Add(Me.grpScanDelay)
        Me.palOther.Location = New System.Drawing.Point(6, 14)
        Me.palOther.Name = "palOther"
        Me.palOther.Size = New System.Drawing.Size(397, 458)
        Me.palOther.TabIndex = 53
        '
        'btnApplyOther
        '
        Me.btnApplyOther.Location = New System.Drawing.Point(294, 420)
        Me.btnApplyOther.Name = "btnApplyOther"
        Me.btnApplyOther.Size = New System.Drawing.Size(100, 27)
        Me.btnApplyOther.TabIndex = 6
        Me.btnApplyOther.Text = "Apply"
        Me.btnApplyOther.UseVisualStyleBackColor = True
        '
        'grpScanDelay
        '
        Me.grpScanDelay.Controls.Add(Me.nudScanDelay)
        Me.grpScanDelay.Controls.Add(Me.lblScanSeconds)
        Me.grpScanDelay.Location = New System.Drawing.Point(12, 11)
        Me.grpScanDelay.Name = "grpScanDelay"
        Me.grpScanDelay.Size = New System.Drawing.Size(375, 86)
        Me.grpScanDelay.TabIndex = 0
        Me.grpScanDelay.TabStop = False
        Me.grpScanDelay.Text = "Time interval of scan"
        '
        'nudScanDelay
        '
        Me.nudScanDelay.Location = New System.Drawing.Point(118, 38)
        Me.nudScanDelay.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudScanDelay.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudScanDelay.Name = "nudScanDelay"
        Me.nudScanDelay.Size = New System.Drawing.Size(144, 22)
        Me.nudScanDelay.TabIndex = 2
        Me.nudScanDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudScanDelay.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblScanSeconds
        '
        Me.lblScanSeconds.AutoSize = True
        Me.lblScanSeconds.Location = New System.Drawing.Point(289, 44)
        Me.lblScanSeconds.Name = "lblScanSeconds"
        Me.lblScanSeconds.Size = New System.Drawing.Size(43, 12)
        Me.lblScanSeconds.TabIndex = 1
        Me.lblScanSeconds.Text = "Seconds"
        '
        'palAbout
        '
        Me.palAbout.Controls.Add(Me.RichTextBox2)
        Me.palAbout.Controls.Add(Me.lblDescription)
        Me.palAbout.Controls.Add(Me.lblVersion)
        Me.palAbout.Location = New System.Drawing.Point(6, 14)
        Me.palAbout.Name = "palAbout"
        Me.palAbout.Size = New System.Drawing.Size(397, 458)
        Me.palAbout.TabIndex = 51
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.Color.LightGray
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Location = New System.Drawing.Point(13, 139)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(367, 302)
        Me.RichTextBox2.TabIndex = 3
        Me.RichTextBox2.Text = ""
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(14, 64)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(367, 75)
        Me.lblDescription.TabIndex = 1
        Me.lblDescription.Text = "This application is designed to remotely manage the Camera Server."
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(14, 18)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(367, 37)
        Me.lblVersion.TabIndex = 0
        Me.lblVersion.Text = "111"
        '
        'palAp
        '
        Me.palAp.Controls.Add(Me.CamTest)
        Me.palAp.Controls.Add(Me.SearchObj)
        Me.palAp.Location = New System.Drawing.Point(6, 14)
        Me.palAp.Name = "palAp"
        Me.palAp.Size = New System.Drawing.Size(397, 458)
        Me.palAp.TabIndex = 2
        Me.palAp.Visible = False
        '
        'palTools
        '
        Me.palTools.Controls.Add(Me.ComboBox1)
        Me.palTools.Controls.Add(Me.GroupBox5)
        Me.palTools.Controls.Add(Me.GroupBox4)
        Me.palTools.Controls.Add(Me.grpReset)
        Me.palTools.Location = New System.Drawing.Point(6, 14)
        Me.palTools.Name = "palTools"
        Me.palTools.Size = New System.Drawing.Size(397, 450)
        Me.palTools.TabIndex = 36
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(0, 5)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(397, 20)
        Me.ComboBox1.TabIndex = 8
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnUpdate)
        Me.GroupBox5.Controls.Add(Me.btnUpdateBrowse)
        Me.GroupBox5.Controls.Add(Me.lblUpdateFile)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 180)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(369, 108)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Update Firmware"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(148, 69)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(101, 26)
        Me.btnUpdate.TabIndex = 2
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnUpdateBrowse
        '
        Me.btnUpdateBrowse.Location = New System.Drawing.Point(255, 69)
        Me.btnUpdateBrowse.Name = "btnUpdateBrowse"
        Me.btnUpdateBrowse.Size = New System.Drawing.Size(101, 26)
        Me.btnUpdateBrowse.TabIndex = 1
        Me.btnUpdateBrowse.Text = "Browse"
        Me.btnUpdateBrowse.UseVisualStyleBackColor = True
        '
        'lblUpdateFile
        '
        Me.lblUpdateFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUpdateFile.Location = New System.Drawing.Point(15, 30)
        Me.lblUpdateFile.Name = "lblUpdateFile"
        Me.lblUpdateFile.Size = New System.Drawing.Size(341, 28)
        Me.lblUpdateFile.TabIndex = 0
        Me.lblUpdateFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnFactoryReset)
        Me.GroupBox4.Location = New System.Drawing.Point(17, 109)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(369, 56)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Factory Reset"
        '
        'btnFactoryReset
        '
        Me.btnFactoryReset.Location = New System.Drawing.Point(141, 21)
        Me.btnFactoryReset.Name = "btnFactoryReset"
        Me.btnFactoryReset.Size = New System.Drawing.Size(101, 26)
        Me.btnFactoryReset.TabIndex = 3
        Me.btnFactoryReset.Text = "Factory Reset"
        Me.btnFactoryReset.UseVisualStyleBackColor = True
        '
        'grpReset
        '
        Me.grpReset.Controls.Add(Me.btnReset)
        Me.grpReset.Location = New System.Drawing.Point(17, 35)
        Me.grpReset.Name = "grpReset"
        Me.grpReset.Size = New System.Drawing.Size(369, 56)
        Me.grpReset.TabIndex = 0
        Me.grpReset.TabStop = False
        Me.grpReset.Text = "Reset"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(141, 20)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(101, 26)
        Me.btnReset.TabIndex = 3
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'palSMS
        '
        Me.palSMS.Controls.Add(Me.RichTextBox1)
        Me.palSMS.Controls.Add(Me.TextBox6)
        Me.palSMS.Controls.Add(Me.Label8)
        Me.palSMS.Controls.Add(Me.TextBox7)
        Me.palSMS.Controls.Add(Me.Label9)
        Me.palSMS.Controls.Add(Me.Label10)
        Me.palSMS.Controls.Add(Me.TextBox10)
        Me.palSMS.Controls.Add(Me.Label12)
        Me.palSMS.Controls.Add(Me.Button3)
        Me.palSMS.Location = New System.Drawing.Point(6, 14)
        Me.palSMS.Name = "palSMS"
        Me.palSMS.Size = New System.Drawing.Size(397, 450)
        Me.palSMS.TabIndex = 13
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(13, 227)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(368, 167)
        Me.RichTextBox1.TabIndex = 17
        Me.RichTextBox1.Text = ""
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(13, 163)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(372, 22)
        Me.TextBox6.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 139)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Password:"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(12, 94)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(372, 22)
        Me.TextBox7.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "User Name:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 204)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 12)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Context:"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(11, 36)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(372, 22)
        Me.TextBox10.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 12)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "SMS Server:"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(294, 420)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 27)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Apply"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'palProxy
        '
        Me.palProxy.Controls.Add(Me.GroupBox8)
        Me.palProxy.Controls.Add(Me.btnApplyProxy)
        Me.palProxy.Location = New System.Drawing.Point(6, 14)
        Me.palProxy.Name = "palProxy"
        Me.palProxy.Size = New System.Drawing.Size(397, 458)
        Me.palProxy.TabIndex = 8
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkEnableProxy)
        Me.GroupBox8.Controls.Add(Me.chkBypassProxy)
        Me.GroupBox8.Controls.Add(Me.lblProxyPort)
        Me.GroupBox8.Controls.Add(Me.txtProxyPort)
        Me.GroupBox8.Controls.Add(Me.lblProxyServer)
        Me.GroupBox8.Controls.Add(Me.txtProxyServer)
        Me.GroupBox8.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(377, 170)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        '
        'chkEnableProxy
        '
        Me.chkEnableProxy.AutoSize = True
        Me.chkEnableProxy.Location = New System.Drawing.Point(13, -1)
        Me.chkEnableProxy.Name = "chkEnableProxy"
        Me.chkEnableProxy.Size = New System.Drawing.Size(120, 16)
        Me.chkEnableProxy.TabIndex = 8
        Me.chkEnableProxy.Text = "Enable Proxy Server"
        Me.chkEnableProxy.UseVisualStyleBackColor = True
        '
        'chkBypassProxy
        '
        Me.chkBypassProxy.AutoSize = True
        Me.chkBypassProxy.Location = New System.Drawing.Point(25, 130)
        Me.chkBypassProxy.Name = "chkBypassProxy"
        Me.chkBypassProxy.Size = New System.Drawing.Size(239, 16)
        Me.chkBypassProxy.TabIndex = 16
        Me.chkBypassProxy.Text = "Bypass proxy server for local network address"
        Me.chkBypassProxy.UseVisualStyleBackColor = True
        '
        'lblProxyPort
        '
        Me.lblProxyPort.AutoSize = True
        Me.lblProxyPort.Location = New System.Drawing.Point(25, 72)
        Me.lblProxyPort.Name = "lblProxyPort"
        Me.lblProxyPort.Size = New System.Drawing.Size(27, 12)
        Me.lblProxyPort.TabIndex = 15
        Me.lblProxyPort.Text = "Port:"
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Location = New System.Drawing.Point(25, 88)
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(70, 22)
        Me.txtProxyPort.TabIndex = 14
        Me.txtProxyPort.Text = "8080"
        '
        'lblProxyServer
        '
        Me.lblProxyServer.AutoSize = True
        Me.lblProxyServer.Location = New System.Drawing.Point(25, 22)
        Me.lblProxyServer.Name = "lblProxyServer"
        Me.lblProxyServer.Size = New System.Drawing.Size(69, 12)
        Me.lblProxyServer.TabIndex = 13
        Me.lblProxyServer.Text = "Proxy Server:"
        '
        'txtProxyServer
        '
        Me.txtProxyServer.Location = New System.Drawing.Point(25, 37)
        Me.txtProxyServer.Name = "txtProxyServer"
        Me.txtProxyServer.Size = New System.Drawing.Size(300, 22)
        Me.txtProxyServer.TabIndex = 12
        '
        'btnApplyProxy
        '
        Me.btnApplyProxy.Location = New System.Drawing.Point(294, 420)
        Me.btnApplyProxy.Name = "btnApplyProxy"
        Me.btnApplyProxy.Size = New System.Drawing.Size(100, 27)
        Me.btnApplyProxy.TabIndex = 6
        Me.btnApplyProxy.Text = "Apply"
        Me.btnApplyProxy.UseVisualStyleBackColor = True
        '
        'tvSetting
        '
        Me.tvSetting.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvSetting.Font = New System.Drawing.Font("MS Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tvSetting.HideSelection = False
        Me.tvSetting.Location = New System.Drawing.Point(10, 21)
        Me.tvSetting.Name = "tvSetting"
        Me.tvSetting.Size = New System.Drawing.Size(227, 471)
        Me.tvSetting.TabIndex = 7
        '
        'tmrTime
        '
        Me.tmrTime.Interval = 1000
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        '
        'panelPT
        '
        Me.panelPT.BackgroundImage = CType(resources.GetObject("panelPT.BackgroundImage"), System.Drawing.Image)
        Me.panelPT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelPT.Controls.Add(Me.cmdRightBottom)
        Me.panelPT.Controls.Add(Me.cmdBottom)
        Me.panelPT.Controls.Add(Me.cmdLeftBottom)
        Me.panelPT.Controls.Add(Me.cmdSwing)
        Me.panelPT.Controls.Add(Me.cmdRight)
        Me.panelPT.Controls.Add(Me.cmdHome)
        Me.panelPT.Controls.Add(Me.cmdLeft)
        Me.panelPT.Controls.Add(Me.cmdRightTop)
        Me.panelPT.Controls.Add(Me.cmdTop)
        Me.panelPT.Controls.Add(Me.cmdLeftTop)
        Me.panelPT.Location = New System.Drawing.Point(5, 508)
        Me.panelPT.Margin = New System.Windows.Forms.Padding(0)
        Me.panelPT.MaximumSize = New System.Drawing.Size(189, 150)
        Me.panelPT.MinimumSize = New System.Drawing.Size(189, 150)
        Me.panelPT.Name = "panelPT"
        Me.panelPT.Size = New System.Drawing.Size(189, 150)
        Me.panelPT.TabIndex = 27
        '
        'cmdRightBottom
        '
        Me.cmdRightBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdRightBottom.Image = My.Resources.Resources.e_77
        Me.cmdRightBottom.Location = New System.Drawing.Point(99, 107)
        Me.cmdRightBottom.Name = "cmdRightBottom"
        Me.cmdRightBottom.Size = New System.Drawing.Size(41, 33)
        Me.cmdRightBottom.TabIndex = 9
        Me.cmdRightBottom.TabStop = False
        '
        'cmdBottom
        '
        Me.cmdBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdBottom.Image = My.Resources.Resources.e_76
        Me.cmdBottom.Location = New System.Drawing.Point(53, 107)
        Me.cmdBottom.Name = "cmdBottom"
        Me.cmdBottom.Size = New System.Drawing.Size(41, 33)
        Me.cmdBottom.TabIndex = 8
        Me.cmdBottom.TabStop = False
        '
        'cmdLeftBottom
        '
        Me.cmdLeftBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdLeftBottom.Image = My.Resources.Resources.e_75
        Me.cmdLeftBottom.Location = New System.Drawing.Point(7, 107)
        Me.cmdLeftBottom.Name = "cmdLeftBottom"
        Me.cmdLeftBottom.Size = New System.Drawing.Size(41, 33)
        Me.cmdLeftBottom.TabIndex = 7
        Me.cmdLeftBottom.TabStop = False
        '
        'cmdSwing
        '
        Me.cmdSwing.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdSwing.Image = My.Resources.Resources.e_71
        Me.cmdSwing.Location = New System.Drawing.Point(143, 61)
        Me.cmdSwing.Name = "cmdSwing"
        Me.cmdSwing.Size = New System.Drawing.Size(42, 47)
        Me.cmdSwing.TabIndex = 6
        Me.cmdSwing.TabStop = False
        '
        'cmdRight
        '
        Me.cmdRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdRight.Image = My.Resources.Resources.e_69
        Me.cmdRight.Location = New System.Drawing.Point(99, 68)
        Me.cmdRight.Name = "cmdRight"
        Me.cmdRight.Size = New System.Drawing.Size(41, 33)
        Me.cmdRight.TabIndex = 5
        Me.cmdRight.TabStop = False
        '
        'cmdHome
        '
        Me.cmdHome.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdHome.Image = My.Resources.Resources.e_68
        Me.cmdHome.Location = New System.Drawing.Point(53, 68)
        Me.cmdHome.Name = "cmdHome"
        Me.cmdHome.Size = New System.Drawing.Size(41, 33)
        Me.cmdHome.TabIndex = 4
        Me.cmdHome.TabStop = False
        '
        'cmdLeft
        '
        Me.cmdLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdLeft.Image = My.Resources.Resources.e_67
        Me.cmdLeft.Location = New System.Drawing.Point(7, 68)
        Me.cmdLeft.Name = "cmdLeft"
        Me.cmdLeft.Size = New System.Drawing.Size(41, 33)
        Me.cmdLeft.TabIndex = 3
        Me.cmdLeft.TabStop = False
        '
        'cmdRightTop
        '
        Me.cmdRightTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdRightTop.Image = My.Resources.Resources.e_62
        Me.cmdRightTop.Location = New System.Drawing.Point(99, 29)
        Me.cmdRightTop.Name = "cmdRightTop"
        Me.cmdRightTop.Size = New System.Drawing.Size(41, 33)
        Me.cmdRightTop.TabIndex = 2
        Me.cmdRightTop.TabStop = False
        '
        'cmdTop
        '
        Me.cmdTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdTop.Image = My.Resources.Resources.e_59
        Me.cmdTop.Location = New System.Drawing.Point(53, 29)
        Me.cmdTop.Name = "cmdTop"
        Me.cmdTop.Size = New System.Drawing.Size(41, 33)
        Me.cmdTop.TabIndex = 1
        Me.cmdTop.TabStop = False
        '
        'cmdLeftTop
        '
        Me.cmdLeftTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdLeftTop.Image = My.Resources.Resources.e_57
        Me.cmdLeftTop.Location = New System.Drawing.Point(7, 29)
        Me.cmdLeftTop.Name = "cmdLeftTop"
        Me.cmdLeftTop.Size = New System.Drawing.Size(41, 33)
        Me.cmdLeftTop.TabIndex = 0
        Me.cmdLeftTop.TabStop = False
        '
        'panelSystem
        '
        Me.panelSystem.BackgroundImage = My.Resources.Resources.system_background
        Me.panelSystem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelSystem.Controls.Add(Me.lblTimeCpt)
        Me.panelSystem.Controls.Add(Me.lblHDDCpt)
        Me.panelSystem.Controls.Add(Me.lblTime)
        Me.panelSystem.Controls.Add(Me.pgbHDD)
        Me.panelSystem.Location = New System.Drawing.Point(5, 462)
        Me.panelSystem.Margin = New System.Windows.Forms.Padding(0)
        Me.panelSystem.Name = "panelSystem"
        Me.panelSystem.Size = New System.Drawing.Size(189, 43)
        Me.panelSystem.TabIndex = 26
        '
        'lblTimeCpt
        '
        Me.lblTimeCpt.AutoSize = True
        Me.lblTimeCpt.BackColor = System.Drawing.Color.Transparent
        Me.lblTimeCpt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeCpt.Location = New System.Drawing.Point(4, 20)
        Me.lblTimeCpt.Name = "lblTimeCpt"
        Me.lblTimeCpt.Size = New System.Drawing.Size(34, 15)
        Me.lblTimeCpt.TabIndex = 3
        Me.lblTimeCpt.Text = "TIME"
        '
        'lblHDDCpt
        '
        Me.lblHDDCpt.AutoSize = True
        Me.lblHDDCpt.BackColor = System.Drawing.Color.Transparent
        Me.lblHDDCpt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHDDCpt.Location = New System.Drawing.Point(153, 6)
        Me.lblHDDCpt.Name = "lblHDDCpt"
        Me.lblHDDCpt.Size = New System.Drawing.Size(31, 15)
        Me.lblHDDCpt.TabIndex = 2
        Me.lblHDDCpt.Text = "HDD"
        Me.lblHDDCpt.Visible = False
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTime.Location = New System.Drawing.Point(44, 22)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(135, 12)
        Me.lblTime.TabIndex = 1
        '
        'pgbHDD
        '
        Me.pgbHDD.Location = New System.Drawing.Point(3, 6)
        Me.pgbHDD.Name = "pgbHDD"
        Me.pgbHDD.Size = New System.Drawing.Size(135, 12)
        Me.pgbHDD.TabIndex = 0
        Me.pgbHDD.Value = 70
        Me.pgbHDD.Visible = False
        '
        'panelCamera
        '
        Me.panelCamera.BackgroundImage = CType(resources.GetObject("panelCamera.BackgroundImage"), System.Drawing.Image)
        Me.panelCamera.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelCamera.Controls.Add(Me.cmdTalk)
        Me.panelCamera.Controls.Add(Me.cmdAudio)
        Me.panelCamera.Controls.Add(Me.cmdTriggerOut)
        Me.panelCamera.Controls.Add(Me.cmdRecord)
        Me.panelCamera.Controls.Add(Me.cmdSnapshot)
        Me.panelCamera.Location = New System.Drawing.Point(5, 317)
        Me.panelCamera.Margin = New System.Windows.Forms.Padding(0)
        Me.panelCamera.MaximumSize = New System.Drawing.Size(189, 141)
        Me.panelCamera.MinimumSize = New System.Drawing.Size(189, 141)
        Me.panelCamera.Name = "panelCamera"
        Me.panelCamera.Size = New System.Drawing.Size(189, 141)
        Me.panelCamera.TabIndex = 25
        '
        'cmdTalk
        '
        Me.cmdTalk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdTalk.Location = New System.Drawing.Point(65, 81)
        Me.cmdTalk.Name = "cmdTalk"
        Me.cmdTalk.Size = New System.Drawing.Size(58, 54)
        Me.cmdTalk.TabIndex = 4
        Me.cmdTalk.TabStop = False
        '
        'cmdAudio
        '
        Me.cmdAudio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdAudio.Location = New System.Drawing.Point(126, 81)
        Me.cmdAudio.Name = "cmdAudio"
        Me.cmdAudio.Size = New System.Drawing.Size(58, 54)
        Me.cmdAudio.TabIndex = 3
        Me.cmdAudio.TabStop = False
        '
        'cmdTriggerOut
        '
        Me.cmdTriggerOut.BackgroundImage = My.Resources.Resources._003_e
        Me.cmdTriggerOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdTriggerOut.Location = New System.Drawing.Point(4, 21)
        Me.cmdTriggerOut.Name = "cmdTriggerOut"
        Me.cmdTriggerOut.Size = New System.Drawing.Size(58, 54)
        Me.cmdTriggerOut.TabIndex = 2
        Me.cmdTriggerOut.TabStop = False
        '
        'cmdRecord
        '
        Me.cmdRecord.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdRecord.Location = New System.Drawing.Point(126, 21)
        Me.cmdRecord.Name = "cmdRecord"
        Me.cmdRecord.Size = New System.Drawing.Size(58, 54)
        Me.cmdRecord.TabIndex = 1
        Me.cmdRecord.TabStop = False
        '
        'cmdSnapshot
        '
        Me.cmdSnapshot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdSnapshot.Location = New System.Drawing.Point(65, 21)
        Me.cmdSnapshot.Name = "cmdSnapshot"
        Me.cmdSnapshot.Size = New System.Drawing.Size(58, 54)
        Me.cmdSnapshot.TabIndex = 0
        Me.cmdSnapshot.TabStop = False
        '
        'panellViewSelection
        '
        Me.panellViewSelection.BackgroundImage = CType(resources.GetObject("panellViewSelection.BackgroundImage"), System.Drawing.Image)
        Me.panellViewSelection.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panellViewSelection.Controls.Add(Me.cmdNext)
        Me.panellViewSelection.Controls.Add(Me.cmdPrev)
        Me.panellViewSelection.Controls.Add(Me.PictureBox11)
        Me.panellViewSelection.Controls.Add(Me.cmdScan)
        Me.panellViewSelection.Controls.Add(Me.cmdViewModeFull)
        Me.panellViewSelection.Controls.Add(Me.cmdViewMode16)
        Me.panellViewSelection.Controls.Add(Me.cmdViewMode9)
        Me.panellViewSelection.Controls.Add(Me.cmdViewMode4)
        Me.panellViewSelection.Controls.Add(Me.cmdViewMode1)
        Me.panellViewSelection.Location = New System.Drawing.Point(5, 128)
        Me.panellViewSelection.Margin = New System.Windows.Forms.Padding(0)
        Me.panellViewSelection.MaximumSize = New System.Drawing.Size(189, 186)
        Me.panellViewSelection.MinimumSize = New System.Drawing.Size(189, 186)
        Me.panellViewSelection.Name = "panellViewSelection"
        Me.panellViewSelection.Size = New System.Drawing.Size(189, 186)
        Me.panellViewSelection.TabIndex = 24
        '
        'cmdNext
        '
        Me.cmdNext.BackgroundImage = CType(resources.GetObject("cmdNext.BackgroundImage"), System.Drawing.Image)
        Me.cmdNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdNext.Location = New System.Drawing.Point(139, 134)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(41, 47)
        Me.cmdNext.TabIndex = 37
        Me.cmdNext.TabStop = False
        '
        'cmdPrev
        '
        Me.cmdPrev.BackgroundImage = CType(resources.GetObject("cmdPrev.BackgroundImage"), System.Drawing.Image)
        Me.cmdPrev.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdPrev.Location = New System.Drawing.Point(75, 134)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(41, 47)
        Me.cmdPrev.TabIndex = 36
        Me.cmdPrev.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox11.Enabled = False
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(7, 77)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(41, 47)
        Me.PictureBox11.TabIndex = 35
        Me.PictureBox11.TabStop = False
        Me.PictureBox11.Visible = False
        '
        'cmdScan
        '
        Me.cmdScan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdScan.Image = My.Resources.Resources.a_34
        Me.cmdScan.Location = New System.Drawing.Point(7, 134)
        Me.cmdScan.Name = "cmdScan"
        Me.cmdScan.Size = New System.Drawing.Size(41, 47)
        Me.cmdScan.TabIndex = 34
        Me.cmdScan.TabStop = False
        '
        'cmdViewModeFull
        '
        Me.cmdViewModeFull.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdViewModeFull.Image = CType(resources.GetObject("cmdViewModeFull.Image"), System.Drawing.Image)
        Me.cmdViewModeFull.Location = New System.Drawing.Point(127, 77)
        Me.cmdViewModeFull.Name = "cmdViewModeFull"
        Me.cmdViewModeFull.Size = New System.Drawing.Size(54, 51)
        Me.cmdViewModeFull.TabIndex = 33
        Me.cmdViewModeFull.TabStop = False
        '
        'cmdViewMode16
        '
        Me.cmdViewMode16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdViewMode16.Image = CType(resources.GetObject("cmdViewMode16.Image"), System.Drawing.Image)
        Me.cmdViewMode16.Location = New System.Drawing.Point(67, 77)
        Me.cmdViewMode16.Name = "cmdViewMode16"
        Me.cmdViewMode16.Size = New System.Drawing.Size(54, 51)
        Me.cmdViewMode16.TabIndex = 32
        Me.cmdViewMode16.TabStop = False
        '
        'cmdViewMode9
        '
        Me.cmdViewMode9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdViewMode9.Image = CType(resources.GetObject("cmdViewMode9.Image"), System.Drawing.Image)
        Me.cmdViewMode9.Location = New System.Drawing.Point(127, 19)
        Me.cmdViewMode9.Name = "cmdViewMode9"
        Me.cmdViewMode9.Size = New System.Drawing.Size(54, 53)
        Me.cmdViewMode9.TabIndex = 31
        Me.cmdViewMode9.TabStop = False
        '
        'cmdViewMode4
        '
        Me.cmdViewMode4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdViewMode4.Image = CType(resources.GetObject("cmdViewMode4.Image"), System.Drawing.Image)
        Me.cmdViewMode4.Location = New System.Drawing.Point(67, 19)
        Me.cmdViewMode4.Name = "cmdViewMode4"
        Me.cmdViewMode4.Size = New System.Drawing.Size(54, 53)
        Me.cmdViewMode4.TabIndex = 30
        Me.cmdViewMode4.TabStop = False
        '
        'cmdViewMode1
        '
        Me.cmdViewMode1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmdViewMode1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdViewMode1.Image = CType(resources.GetObject("cmdViewMode1.Image"), System.Drawing.Image)
        Me.cmdViewMode1.Location = New System.Drawing.Point(7, 19)
        Me.cmdViewMode1.Name = "cmdViewMode1"
        Me.cmdViewMode1.Size = New System.Drawing.Size(54, 53)
        Me.cmdViewMode1.TabIndex = 29
        Me.cmdViewMode1.TabStop = False
        '
        'panelControls
        '
        Me.panelControls.BackgroundImage = CType(resources.GetObject("panelControls.BackgroundImage"), System.Drawing.Image)
        Me.panelControls.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelControls.Controls.Add(Me.cmdAllRecord)
        Me.panelControls.Controls.Add(Me.cmdLock)
        Me.panelControls.Controls.Add(Me.cmdPlay)
        Me.panelControls.Controls.Add(Me.cmdSetting)
        Me.panelControls.Location = New System.Drawing.Point(5, 52)
        Me.panelControls.Margin = New System.Windows.Forms.Padding(0)
        Me.panelControls.MaximumSize = New System.Drawing.Size(189, 73)
        Me.panelControls.MinimumSize = New System.Drawing.Size(189, 73)
        Me.panelControls.Name = "panelControls"
        Me.panelControls.Size = New System.Drawing.Size(189, 73)
        Me.panelControls.TabIndex = 23
        '
        'cmdAllRecord
        '
        Me.cmdAllRecord.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdAllRecord.Image = CType(resources.GetObject("cmdAllRecord.Image"), System.Drawing.Image)
        Me.cmdAllRecord.Location = New System.Drawing.Point(142, 17)
        Me.cmdAllRecord.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdAllRecord.MaximumSize = New System.Drawing.Size(43, 53)
        Me.cmdAllRecord.MinimumSize = New System.Drawing.Size(43, 53)
        Me.cmdAllRecord.Name = "cmdAllRecord"
        Me.cmdAllRecord.Size = New System.Drawing.Size(43, 53)
        Me.cmdAllRecord.TabIndex = 18
        Me.cmdAllRecord.TabStop = False
        '
        'cmdLock
        '
        Me.cmdLock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdLock.Image = CType(resources.GetObject("cmdLock.Image"), System.Drawing.Image)
        Me.cmdLock.Location = New System.Drawing.Point(96, 17)
        Me.cmdLock.MaximumSize = New System.Drawing.Size(43, 53)
        Me.cmdLock.MinimumSize = New System.Drawing.Size(43, 53)
        Me.cmdLock.Name = "cmdLock"
        Me.cmdLock.Size = New System.Drawing.Size(43, 53)
        Me.cmdLock.TabIndex = 17
        Me.cmdLock.TabStop = False
        '
        'cmdPlay
        '
        Me.cmdPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdPlay.Image = CType(resources.GetObject("cmdPlay.Image"), System.Drawing.Image)
        Me.cmdPlay.Location = New System.Drawing.Point(50, 17)
        Me.cmdPlay.MaximumSize = New System.Drawing.Size(43, 53)
        Me.cmdPlay.MinimumSize = New System.Drawing.Size(43, 53)
        Me.cmdPlay.Name = "cmdPlay"
        Me.cmdPlay.Size = New System.Drawing.Size(43, 53)
        Me.cmdPlay.TabIndex = 16
        Me.cmdPlay.TabStop = False
        '
        'cmdSetting
        '
        Me.cmdSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdSetting.Location = New System.Drawing.Point(4, 17)
        Me.cmdSetting.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdSetting.MaximumSize = New System.Drawing.Size(43, 53)
        Me.cmdSetting.MinimumSize = New System.Drawing.Size(43, 53)
        Me.cmdSetting.Name = "cmdSetting"
        Me.cmdSetting.Size = New System.Drawing.Size(43, 53)
        Me.cmdSetting.TabIndex = 15
        Me.cmdSetting.TabStop = False
        '
        'FolderDialog
        '
        Me.FolderDialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'tmrScan
        '
        Me.tmrScan.Interval = 2000
        '
        'tmrMD0
        '
        Me.tmrMD0.Interval = 10000
        '
        'tmrMD1
        '
        Me.tmrMD1.Interval = 10000
        '
        'tmrMD2
        '
        Me.tmrMD2.Interval = 10000
        '
        'tmrMD3
        '
        Me.tmrMD3.Interval = 10000
        '
        'tmrMD4
        '
        Me.tmrMD4.Interval = 10000
        '
        'tmrMD5
        '
        Me.tmrMD5.Interval = 10000
        '
        'tmrMD6
        '
        Me.tmrMD6.Interval = 10000
        '
        'tmrMD7
        '
        Me.tmrMD7.Interval = 10000
        '
        'tmrMD8
        '
        Me.tmrMD8.Interval = 10000
        '
        'tmrMD9
        '
        Me.tmrMD9.Interval = 10000
        '
        'tmrMD10
        '
        Me.tmrMD10.Interval = 10000
        '
        'tmrMD11
        '
        Me.tmrMD11.Interval = 10000
        '
        'tmrMD12
        '
        Me.tmrMD12.Interval = 10000
        '
        'tmrMD13
        '
        Me.tmrMD13.Interval = 10000
        '
        'tmrMD14
        '
        Me.tmrMD14.Interval = 10000
        '
        'tmrMD15
        '
        Me.tmrMD15.Interval = 10000
        '
        'tmrMotionText
        '
        Me.tmrMotionText.Interval = 1000
        '
        'tmrSchedule
        '
        Me.tmrSchedule.Interval = 1000
        '
        'tmrStart
        '
        Me.tmrStart.Interval = 1000
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = My.Resources.Resources.logo_obdalor
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Location = New System.Drawing.Point(5, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(191, 43)
        Me.Panel1.TabIndex = 36
        '
        'tmrMotionSensitivity
        '
        Me.tmrMotionSensitivity.Interval = 300000
        '
        'tmrTrigOut0
        '
        Me.tmrTrigOut0.Interval = 2000
        '
        'tmrTrigOut1
        '
        Me.tmrTrigOut1.Interval = 2000
        '
        'tmrTrigOut2
        '
        Me.tmrTrigOut2.Interval = 2000
        '
        'tmrTrigOut3
        '
        Me.tmrTrigOut3.Interval = 2000
        '
        'tmrTrigOut4
        '
        Me.tmrTrigOut4.Interval = 2000
        '
        'tmrTrigOut5
        '
        Me.tmrTrigOut5.Interval = 2000
        '
        'tmrTrigOut6
        '
        Me.tmrTrigOut6.Interval = 2000
        '
        'tmrTrigOut7
        '
        Me.tmrTrigOut7.Interval = 2000
        '
        'tmrTrigOut8
        '
        Me.tmrTrigOut8.Interval = 2000
        '
        'tmrTrigOut9
        '
        Me.tmrTrigOut9.Interval = 2000
        '
        'tmrTrigOut10
        '
        Me.tmrTrigOut10.Interval = 2000
        '
        'tmrTrigOut11
        '
        Me.tmrTrigOut11.Interval = 2000
        '
        'tmrTrigOut12
        '
        Me.tmrTrigOut12.Interval = 2000
        '
        'tmrTrigOut13
        '
        Me.tmrTrigOut13.Interval = 2000
        '
        'tmrTrigOut14
        '
        Me.tmrTrigOut14.Interval = 2000
        '
        'tmrTrigOut15
        '
        Me.tmrTrigOut15.Interval = 2000
        '
        'CamTest
        '
        Me.CamTest.Enabled = True
        Me.CamTest.Location = New System.Drawing.Point(35, 383)
        Me.CamTest.Name = "CamTest"
        Me.CamTest.OcxState = CType(resources.GetObject("CamTest.OcxState"), System.Windows.Forms.AxHost.State)
        Me.CamTest.Size = New System.Drawing.Size(108, 25)
        Me.CamTest.TabIndex = 5
        '
        'SearchObj
        '
        Me.SearchObj.Enabled = True
        Me.SearchObj.Location = New System.Drawing.Point(12, 7)
        Me.SearchObj.Name = "SearchObj"
        Me.SearchObj.OcxState = CType(resources.GetObject("SearchObj.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SearchObj.Size = New System.Drawing.Size(71, 91)
        Me.SearchObj.TabIndex = 4
        '
        'Cam15
        '
        Me.Cam15.Enabled = True
        Me.Cam15.Location = New System.Drawing.Point(455, 236)
        Me.Cam15.Name = "Cam15"
        Me.Cam15.OcxState = CType(resources.GetObject("Cam15.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam15.Size = New System.Drawing.Size(144, 85)
        Me.Cam15.TabIndex = 15
        '
        'Cam14
        '
        Me.Cam14.Enabled = True
        Me.Cam14.Location = New System.Drawing.Point(292, 236)
        Me.Cam14.Name = "Cam14"
        Me.Cam14.OcxState = CType(resources.GetObject("Cam14.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam14.Size = New System.Drawing.Size(144, 85)
        Me.Cam14.TabIndex = 14
        '
        'Cam13
        '
        Me.Cam13.Enabled = True
        Me.Cam13.Location = New System.Drawing.Point(142, 236)
        Me.Cam13.Name = "Cam13"
        Me.Cam13.OcxState = CType(resources.GetObject("Cam13.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam13.Size = New System.Drawing.Size(144, 85)
        Me.Cam13.TabIndex = 13
        '
        'Cam12
        '
        Me.Cam12.Enabled = True
        Me.Cam12.Location = New System.Drawing.Point(7, 236)
        Me.Cam12.Name = "Cam12"
        Me.Cam12.OcxState = CType(resources.GetObject("Cam12.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam12.Size = New System.Drawing.Size(144, 85)
        Me.Cam12.TabIndex = 12
        '
        'Cam11
        '
        Me.Cam11.Enabled = True
        Me.Cam11.Location = New System.Drawing.Point(455, 158)
        Me.Cam11.Name = "Cam11"
        Me.Cam11.OcxState = CType(resources.GetObject("Cam11.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam11.Size = New System.Drawing.Size(144, 85)
        Me.Cam11.TabIndex = 11
        '
        'Cam10
        '
        Me.Cam10.Enabled = True
        Me.Cam10.Location = New System.Drawing.Point(292, 158)
        Me.Cam10.Name = "Cam10"
        Me.Cam10.OcxState = CType(resources.GetObject("Cam10.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam10.Size = New System.Drawing.Size(144, 85)
        Me.Cam10.TabIndex = 10
        '
        'Cam9
        '
        Me.Cam9.Enabled = True
        Me.Cam9.Location = New System.Drawing.Point(142, 158)
        Me.Cam9.Name = "Cam9"
        Me.Cam9.OcxState = CType(resources.GetObject("Cam9.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam9.Size = New System.Drawing.Size(144, 85)
        Me.Cam9.TabIndex = 9
        '
        'Cam8
        '
        Me.Cam8.Enabled = True
        Me.Cam8.Location = New System.Drawing.Point(7, 158)
        Me.Cam8.Name = "Cam8"
        Me.Cam8.OcxState = CType(resources.GetObject("Cam8.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam8.Size = New System.Drawing.Size(144, 85)
        Me.Cam8.TabIndex = 8
        '
        'Cam7
        '
        Me.Cam7.Enabled = True
        Me.Cam7.Location = New System.Drawing.Point(455, 85)
        Me.Cam7.Name = "Cam7"
        Me.Cam7.OcxState = CType(resources.GetObject("Cam7.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam7.Size = New System.Drawing.Size(144, 85)
        Me.Cam7.TabIndex = 7
        '
        'Cam6
        '
        Me.Cam6.Enabled = True
        Me.Cam6.Location = New System.Drawing.Point(292, 85)
        Me.Cam6.Name = "Cam6"
        Me.Cam6.OcxState = CType(resources.GetObject("Cam6.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam6.Size = New System.Drawing.Size(144, 85)
        Me.Cam6.TabIndex = 6
        '
        'Cam5
        '
        Me.Cam5.Enabled = True
        Me.Cam5.Location = New System.Drawing.Point(142, 85)
        Me.Cam5.Name = "Cam5"
        Me.Cam5.OcxState = CType(resources.GetObject("Cam5.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam5.Size = New System.Drawing.Size(144, 85)
        Me.Cam5.TabIndex = 5
        '
        'Cam4
        '
        Me.Cam4.Enabled = True
        Me.Cam4.Location = New System.Drawing.Point(7, 85)
        Me.Cam4.Name = "Cam4"
        Me.Cam4.OcxState = CType(resources.GetObject("Cam4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam4.Size = New System.Drawing.Size(144, 85)
        Me.Cam4.TabIndex = 4
        '
        'Cam3
        '
        Me.Cam3.Enabled = True
        Me.Cam3.Location = New System.Drawing.Point(455, 12)
        Me.Cam3.Name = "Cam3"
        Me.Cam3.OcxState = CType(resources.GetObject("Cam3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam3.Size = New System.Drawing.Size(144, 85)
        Me.Cam3.TabIndex = 3
        '
        'Cam2
        '
        Me.Cam2.Enabled = True
        Me.Cam2.Location = New System.Drawing.Point(292, 7)
        Me.Cam2.Name = "Cam2"
        Me.Cam2.OcxState = CType(resources.GetObject("Cam2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam2.Size = New System.Drawing.Size(144, 85)
        Me.Cam2.TabIndex = 2
        '
        'Cam1
        '
        Me.Cam1.Enabled = True
        Me.Cam1.Location = New System.Drawing.Point(142, 7)
        Me.Cam1.Name = "Cam1"
        Me.Cam1.OcxState = CType(resources.GetObject("Cam1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam1.Size = New System.Drawing.Size(144, 85)
        Me.Cam1.TabIndex = 1
        '
        'Cam0
        '
        Me.Cam0.Enabled = True
        Me.Cam0.Location = New System.Drawing.Point(6, 7)
        Me.Cam0.Name = "Cam0"
        Me.Cam0.OcxState = CType(resources.GetObject("Cam0.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cam0.Size = New System.Drawing.Size(144, 85)
        Me.Cam0.TabIndex = 0
        '
        'AxSkinForm15
        '
        Me.AxSkinForm15.Enabled = True
        Me.AxSkinForm15.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm15.Name = "AxSkinForm15"
        Me.AxSkinForm15.OcxState = CType(resources.GetObject("AxSkinForm15.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm15.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm15.TabIndex = 26
        '
        'AxSkinForm14
        '
        Me.AxSkinForm14.Enabled = True
        Me.AxSkinForm14.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm14.Name = "AxSkinForm14"
        Me.AxSkinForm14.OcxState = CType(resources.GetObject("AxSkinForm14.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm14.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm14.TabIndex = 43
        '
        'AxSkinForm13
        '
        Me.AxSkinForm13.Enabled = True
        Me.AxSkinForm13.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm13.Name = "AxSkinForm13"
        Me.AxSkinForm13.OcxState = CType(resources.GetObject("AxSkinForm13.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm13.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm13.TabIndex = 44
        '
        'AxSkinForm12
        '
        Me.AxSkinForm12.Enabled = True
        Me.AxSkinForm12.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm12.Name = "AxSkinForm12"
        Me.AxSkinForm12.OcxState = CType(resources.GetObject("AxSkinForm12.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm12.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm12.TabIndex = 45
        '
        'AxSkinForm11
        '
        Me.AxSkinForm11.Enabled = True
        Me.AxSkinForm11.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm11.Name = "AxSkinForm11"
        Me.AxSkinForm11.OcxState = CType(resources.GetObject("AxSkinForm11.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm11.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm11.TabIndex = 26
        '
        'AxSkinForm10
        '
        Me.AxSkinForm10.Enabled = True
        Me.AxSkinForm10.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm10.Name = "AxSkinForm10"
        Me.AxSkinForm10.OcxState = CType(resources.GetObject("AxSkinForm10.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm10.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm10.TabIndex = 26
        '
        'AxSkinForm9
        '
        Me.AxSkinForm9.Enabled = True
        Me.AxSkinForm9.Location = New System.Drawing.Point(14, 13)
        Me.AxSkinForm9.Name = "AxSkinForm9"
        Me.AxSkinForm9.OcxState = CType(resources.GetObject("AxSkinForm9.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm9.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm9.TabIndex = 25
        '
        'AxSkinForm8
        '
        Me.AxSkinForm8.Enabled = True
        Me.AxSkinForm8.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm8.Name = "AxSkinForm8"
        Me.AxSkinForm8.OcxState = CType(resources.GetObject("AxSkinForm8.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm8.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm8.TabIndex = 42
        '
        'AxSkinForm7
        '
        Me.AxSkinForm7.Enabled = True
        Me.AxSkinForm7.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm7.Name = "AxSkinForm7"
        Me.AxSkinForm7.OcxState = CType(resources.GetObject("AxSkinForm7.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm7.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm7.TabIndex = 25
        '
        'AxSkinForm6
        '
        Me.AxSkinForm6.Enabled = True
        Me.AxSkinForm6.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm6.Name = "AxSkinForm6"
        Me.AxSkinForm6.OcxState = CType(resources.GetObject("AxSkinForm6.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm6.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm6.TabIndex = 25
        '
        'AxSkinForm5
        '
        Me.AxSkinForm5.Enabled = True
        Me.AxSkinForm5.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm5.Name = "AxSkinForm5"
        Me.AxSkinForm5.OcxState = CType(resources.GetObject("AxSkinForm5.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm5.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm5.TabIndex = 25
        '
        'AxSkinForm4
        '
        Me.AxSkinForm4.Enabled = True
        Me.AxSkinForm4.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm4.Name = "AxSkinForm4"
        Me.AxSkinForm4.OcxState = CType(resources.GetObject("AxSkinForm4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm4.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm4.TabIndex = 25
        '
        'AxSkinForm3
        '
        Me.AxSkinForm3.Enabled = True
        Me.AxSkinForm3.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm3.Name = "AxSkinForm3"
        Me.AxSkinForm3.OcxState = CType(resources.GetObject("AxSkinForm3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm3.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm3.TabIndex = 25
        '
        'AxSkinForm2
        '
        Me.AxSkinForm2.Enabled = True
        Me.AxSkinForm2.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm2.Name = "AxSkinForm2"
        Me.AxSkinForm2.OcxState = CType(resources.GetObject("AxSkinForm2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm2.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm2.TabIndex = 25
        '
        'AxSkinForm1
        '
        Me.AxSkinForm1.Enabled = True
        Me.AxSkinForm1.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm1.Name = "AxSkinForm1"
        Me.AxSkinForm1.OcxState = CType(resources.GetObject("AxSkinForm1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm1.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm1.TabIndex = 25
        '
        'AxSkinForm0
        '
        Me.AxSkinForm0.Enabled = True
        Me.AxSkinForm0.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm0.Name = "AxSkinForm0"
        Me.AxSkinForm0.OcxState = CType(resources.GetObject("AxSkinForm0.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm0.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm0.TabIndex = 25
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(865, 662)
        Me.Controls.Add(Me.palSetting)
        Me.Controls.Add(Me.palCam)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.palView)
        Me.Controls.Add(Me.lvAllCameraStatus)
        Me.Controls.Add(Me.panelPT)
        Me.Controls.Add(Me.panelSystem)
        Me.Controls.Add(Me.panelCamera)
        Me.Controls.Add(Me.panellViewSelection)
        Me.Controls.Add(Me.panelControls)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(871, 682)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZenbeNix™"
        Me.palCam.ResumeLayout(False)
        Me.palView.ResumeLayout(False)
        Me.vpCam15.ResumeLayout(False)
        Me.vpCam14.ResumeLayout(False)
        Me.vpCam13.ResumeLayout(False)
        Me.vpCam12.ResumeLayout(False)
        Me.vpCam11.ResumeLayout(False)
        Me.vpCam10.ResumeLayout(False)
        Me.vpCam9.ResumeLayout(False)
        Me.vpCam8.ResumeLayout(False)
        Me.vpCam7.ResumeLayout(False)
        Me.vpCam6.ResumeLayout(False)
        Me.vpCam5.ResumeLayout(False)
        Me.vpCam4.ResumeLayout(False)
        Me.vpCam3.ResumeLayout(False)
        Me.vpCam2.ResumeLayout(False)
        Me.vpCam1.ResumeLayout(False)
        Me.vpCam0.ResumeLayout(False)
        Me.palSetting.ResumeLayout(False)
        Me.grpSetting.ResumeLayout(False)
        Me.grpCameraList.ResumeLayout(False)
        Me.palMotion.ResumeLayout(False)
        Me.grpMotionOptions.ResumeLayout(False)
        Me.grpMotionOptions.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.palRecord.ResumeLayout(False)
        Me.grpEnableRecycleRecording.ResumeLayout(False)
        Me.grpReservedHDDSpaceforEachCamera.ResumeLayout(False)
        Me.grpReservedHDDSpaceforEachCamera.PerformLayout()
        CType(Me.nudRecycleSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEachRecordingFileSize.ResumeLayout(False)
        Me.grpRecordPath.ResumeLayout(False)
        Me.palCameraConfig.ResumeLayout(False)
        Me.palCameraList.ResumeLayout(False)
        Me.grpProfile.ResumeLayout(False)
        Me.grpProfile.PerformLayout()
        Me.palEMail.ResumeLayout(False)
        Me.palEMail.PerformLayout()
        Me.palSchedule.ResumeLayout(False)
        Me.tabSchedule.ResumeLayout(False)
        Me.TabDates.ResumeLayout(False)
        Me.TabDays.ResumeLayout(False)
        Me.tabDaysSchedule.ResumeLayout(False)
        Me.palAccount.ResumeLayout(False)
        Me.palAccount.PerformLayout()
        Me.grpAdmin.ResumeLayout(False)
        Me.grpAdmin.PerformLayout()
        Me.palAudio.ResumeLayout(False)
        Me.palAudio.PerformLayout()
        Me.palOther.ResumeLayout(False)
        Me.grpScanDelay.ResumeLayout(False)
        Me.grpScanDelay.PerformLayout()
        CType(Me.nudScanDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.palAbout.ResumeLayout(False)
        Me.palAp.ResumeLayout(False)
        Me.palTools.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.grpReset.ResumeLayout(False)
        Me.palSMS.ResumeLayout(False)
        Me.palSMS.PerformLayout()
        Me.palProxy.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.panelPT.ResumeLayout(False)
        CType(Me.cmdRightBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLeftBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSwing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdHome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdRightTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLeftTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSystem.ResumeLayout(False)
        Me.panelSystem.PerformLayout()
        Me.panelCamera.ResumeLayout(False)
        CType(Me.cmdTalk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAudio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdTriggerOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSnapshot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panellViewSelection.ResumeLayout(False)
        CType(Me.cmdNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPrev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdScan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewModeFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewMode16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewMode9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewMode4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewMode1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelControls.ResumeLayout(False)
        CType(Me.cmdAllRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CamTest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchObj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxSkinForm0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
