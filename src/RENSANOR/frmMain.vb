' Declares the main form's native Windows imports, its Boolean state flags and the fields for
' every control on the form, as one part of a designer-generated partial class. The native
' declarations are plain Win32 and multimedia entry points. Any method of the class can call them,
' and any method can attach to a control's events through the WithEvents fields with a Handles
' clause. The controls fall into groups by prefix: camera view panels vpCam0 to vpCam15, settings
' panels (pal*), group boxes (grp*), and sixteen trigger-out timers tmrTrigOut0 to tmrTrigOut15.
' Because the fields are Friend or Public, other code in the same assembly can reach them
' directly.
Option Explicit On

Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Namespace RENSANOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Native function declaration"
    ''' <summary>
    ''' Blocks the calling thread for the given number of milliseconds. Called from the UI thread,
    ''' the form cannot repaint or handle input until it returns, so a value such as 2000 freezes
    ''' the window for two seconds.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    ''' <summary>
    ''' The ANSI entry point of the multimedia command-string interface. The function returns 0 on
    ''' success and a nonzero error code otherwise. Any reply text is written into
    ''' lpstrReturnString, so the caller passes a string already padded to uReturnLength characters.
    ''' Passing 0 for both the return length and hwndCallback means no reply text and no
    ''' notification window.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" _
    (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, _
    ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer
    ''' <summary>
    ''' Converts a long path to its short 8.3 form, which normally has no spaces. That lets a path
    ''' sit inside a space-delimited command string such as the ones mciSendString takes. The return
    ''' value is the length written, or the required size when cchBuffer is too small. Zero means
    ''' the call failed, for example because the path does not exist. Unlike the other imports it is
    ''' Public, so code outside the form can call it.
    ''' </summary>
    Public Declare Function GetShortPathName Lib "kernel32" Alias "GetShortPathNameA" _
   (ByVal lpszLongPath As String, ByVal lpszShortPath As String, ByVal cchBuffer As Integer) As Integer
#End Region

#Region "Declare variables"

    Dim instance As InvalidOperationException

    ''' <summary>
    ''' Public Boolean flags can be read or set from anywhere in the assembly. Like every Boolean
    ''' field they start as False until code assigns them.
    ''' </summary>
    Public bPoint As Boolean
    Public m_bCameraReset As Boolean
    Public m_bBypassButton As Boolean
    Public m_bClose As Boolean

    ''' <summary>
    ''' Dim at class level is Private, so only code in this class can change this flag or
    ''' m_bFirstStart.
    ''' </summary>
    Dim m_bFirst As Boolean

    Dim m_bFirstStart As Boolean

#End Region

#Region "Controls"
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields re-bind their Handles clauses automatically whenever a new control
    ''' object is assigned to the field, so replacing a control at runtime keeps its event wiring.
    ''' </summary>
    Friend WithEvents cmdLeftBottom As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBottom As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRightBottom As System.Windows.Forms.PictureBox
    Friend WithEvents palSetting As System.Windows.Forms.Panel
    Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
    Friend WithEvents grpCameraList As System.Windows.Forms.GroupBox
    Friend WithEvents palAp As System.Windows.Forms.Panel
    Friend WithEvents tvSetting As System.Windows.Forms.TreeView
    ''' <summary>
    ''' Ax-prefixed types are Windows Forms wrappers around ActiveX controls. The underlying COM
    ''' control must be registered on the machine, or the form cannot be created.
    ''' </summary>
    Friend WithEvents SearchObj As AxSEARCHDEVICELib.AxSearchDev
    Friend WithEvents palCameraList As System.Windows.Forms.Panel
    Friend WithEvents lvCamList As System.Windows.Forms.ListView
    Friend WithEvents btnDeleteCamera As System.Windows.Forms.Button
    Friend WithEvents btnAddCamera As System.Windows.Forms.Button
    Friend WithEvents lblTime As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread. Its handlers can update labels such as
    ''' lblTime directly without Invoke, but a slow handler stalls the whole form.
    ''' </summary>
    Friend WithEvents tmrTime As System.Windows.Forms.Timer
    Friend WithEvents lblHDDCpt As System.Windows.Forms.Label
    Friend WithEvents lblTimeCpt As System.Windows.Forms.Label
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a choice. FileName, or
    ''' SelectedPath for FolderDialog, should be read only after checking for that result.
    ''' </summary>
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' The camera view panels are numbered 0 to 15, sixteen in all. This is the same range as the
    ''' tmrTrigOut0 to tmrTrigOut15 timers, so a single index can select both a panel and a timer.
    ''' </summary>
    Friend WithEvents vpCam0 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The AxSkinForm fields are numbered 0 to 7 and 9, with no 8. Code that builds these names
    ''' from an index cannot assume a complete sequence.
    ''' </summary>
    Friend WithEvents AxSkinForm0 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam15 As System.Windows.Forms.Panel
    Friend WithEvents vpCam14 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm9 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam13 As System.Windows.Forms.Panel
    Friend WithEvents vpCam12 As System.Windows.Forms.Panel
    Friend WithEvents vpCam11 As System.Windows.Forms.Panel
    Friend WithEvents vpCam10 As System.Windows.Forms.Panel
    Friend WithEvents vpCam9 As System.Windows.Forms.Panel
    Friend WithEvents vpCam8 As System.Windows.Forms.Panel
    Friend WithEvents vpCam7 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm7 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam6 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm6 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam5 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm5 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam4 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm4 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam3 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm3 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam2 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm2 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam1 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm1 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents grpProfile As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents chkResumeRecord As System.Windows.Forms.CheckBox
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnSaveAs As System.Windows.Forms.Button
    Friend WithEvents palRecord As System.Windows.Forms.Panel
    Friend WithEvents grpRecordPath As System.Windows.Forms.GroupBox
    Friend WithEvents btnRecodPathBrowse As System.Windows.Forms.Button
    Friend WithEvents lblRecordPath As System.Windows.Forms.Label
    Friend WithEvents grpEachRecordingFileSize As System.Windows.Forms.GroupBox
    Friend WithEvents lblMB1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox's Text is a string that the user may be able to type into, so a numeric size read
    ''' from it needs parsing that allows for non-numeric or empty input.
    ''' </summary>
    Friend WithEvents cboFileSize As System.Windows.Forms.ComboBox
    Friend WithEvents btnApplyRecording As System.Windows.Forms.Button
    Friend WithEvents grpReservedHDDSpaceforEachCamera As System.Windows.Forms.GroupBox
    Friend WithEvents palProxy As System.Windows.Forms.Panel
    Friend WithEvents btnApplyProxy As System.Windows.Forms.Button
    Friend WithEvents palMotion As System.Windows.Forms.Panel
    Friend WithEvents btnApplyMotion As System.Windows.Forms.Button
    Friend WithEvents grpMotionOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkSendMail As System.Windows.Forms.CheckBox
    Friend WithEvents chkTriggerOut As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAlarmBrowse As System.Windows.Forms.Button
    Friend WithEvents lblPlayFileName As System.Windows.Forms.Label
    Friend WithEvents cboAlarmType As System.Windows.Forms.ComboBox
    Friend WithEvents chkAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents cboCameraOfMotion As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMotionRecording As System.Windows.Forms.CheckBox
    Friend WithEvents palSMS As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents palSchedule As System.Windows.Forms.Panel
    Friend WithEvents btnApplySchedule As System.Windows.Forms.Button
    Friend WithEvents tabSchedule As System.Windows.Forms.TabControl
    Friend WithEvents TabDates As System.Windows.Forms.TabPage
    Friend WithEvents TabDays As System.Windows.Forms.TabPage
    Friend WithEvents cboSchedule As System.Windows.Forms.ComboBox
    Friend WithEvents BtnAddDatesSchedule As System.Windows.Forms.Button
    ''' <summary>
    ''' ListView items hold their column values in SubItems, where index 0 is the item text itself.
    ''' Code that reads schedule rows must keep column order consistent with how the rows were
    ''' added.
    ''' </summary>
    Friend WithEvents lvDatesSchedule As System.Windows.Forms.ListView
    Friend WithEvents BtnDelDatesSchedule As System.Windows.Forms.Button
    Friend WithEvents btnClearTemp As System.Windows.Forms.Button
    Friend WithEvents lvDaysSchedule As System.Windows.Forms.ListView
    Friend WithEvents btnFetchTemp As System.Windows.Forms.Button
    Friend WithEvents btnPasteTemp As System.Windows.Forms.Button
    ''' <summary>
    ''' The seven pages TabPage1 to TabPage7 are children of this inner tab control, which itself
    ''' sits on the TabDays page of tabSchedule.
    ''' </summary>
    Friend WithEvents tabDaysSchedule As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableProxy As System.Windows.Forms.CheckBox
    Friend WithEvents chkBypassProxy As System.Windows.Forms.CheckBox
    Friend WithEvents lblProxyPort As System.Windows.Forms.Label
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents lblProxyServer As System.Windows.Forms.Label
    Friend WithEvents txtProxyServer As System.Windows.Forms.TextBox
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblMB2 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between the control's Minimum and Maximum. Storing it
    ''' as an Integer or Long needs an explicit conversion, and assigning a Value outside that range
    ''' throws.
    ''' </summary>
    Friend WithEvents nudRecycleSize As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' This timer and tmrList are separate Forms timers, each with its own Interval and Enabled
    ''' state. Starting or stopping one does not affect the other.
    ''' </summary>
    Friend WithEvents tmrScan As System.Windows.Forms.Timer
    Friend WithEvents tmrList As System.Windows.Forms.Timer
    Friend WithEvents palAudio As System.Windows.Forms.Panel
    Friend WithEvents palEMail As System.Windows.Forms.Panel
    Friend WithEvents txtMailSubject As System.Windows.Forms.TextBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents txtMailPWD As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtMailID As System.Windows.Forms.TextBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents txtMailTo As System.Windows.Forms.TextBox
    Friend WithEvents lblMailTo As System.Windows.Forms.Label
    Friend WithEvents txtMailFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblMailFrom As System.Windows.Forms.Label
    Friend WithEvents txtMailHost As System.Windows.Forms.TextBox
    Friend WithEvents lblMailServer As System.Windows.Forms.Label
    Friend WithEvents btnApplyMail As System.Windows.Forms.Button
    Friend WithEvents palAbout As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents palCameraConfig As System.Windows.Forms.Panel
    Friend WithEvents lvCameraConfig As System.Windows.Forms.ListView
    Friend WithEvents btnLinkWebPage As System.Windows.Forms.Button
    Friend WithEvents palOther As System.Windows.Forms.Panel
    Friend WithEvents btnApplyOther As System.Windows.Forms.Button
    Friend WithEvents grpScanDelay As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The scan delay shares the Decimal range behaviour of nudRecycleSize. The label beside it
    ''' states the unit as seconds, while Timer.Interval takes milliseconds, so a value of 5 would
    ''' become an Interval of 5000.
    ''' </summary>
    Friend WithEvents nudScanDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblScanSeconds As System.Windows.Forms.Label
    Friend WithEvents palAccount As System.Windows.Forms.Panel
    Friend WithEvents grpAdmin As System.Windows.Forms.GroupBox
    Friend WithEvents txtAdminPWD As System.Windows.Forms.TextBox
    Friend WithEvents lblAdminPWD As System.Windows.Forms.Label
    Friend WithEvents txtAdminID As System.Windows.Forms.TextBox
    Friend WithEvents lblAdminID As System.Windows.Forms.Label
    Friend WithEvents btnApplyAccount As System.Windows.Forms.Button
    ''' <summary>
    ''' The settings run on the UI thread like every other Forms timer here, so this timer's Tick
    ''' never overlaps with control event handlers.
    ''' </summary>
    Friend WithEvents tmrMotionSensitivity As System.Windows.Forms.Timer
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    ''' <summary>
    ''' The trigger-out seconds come from a ComboBox, so they arrive as text or as a selected item.
    ''' Converting a choice of 3 into a timer Interval gives 3000 milliseconds.
    ''' </summary>
    Friend WithEvents cboTriggerOutSec As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each of the sixteen trigger-out timers runs independently. A Forms Timer keeps firing every
    ''' Interval until Enabled is set to False, so a single timed action has to disable its timer
    ''' inside the Tick handler.
    ''' </summary>
    Friend WithEvents tmrTrigOut0 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut1 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut2 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut3 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut4 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut5 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut6 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut7 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut8 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut9 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut10 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut11 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut12 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut13 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut14 As System.Windows.Forms.Timer
    Friend WithEvents tmrTrigOut15 As System.Windows.Forms.Timer
#End Region

End Class
End Namespace
