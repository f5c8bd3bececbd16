' Declares the state of the main window as one part of a designer-generated partial form: the
' control fields, the two timers, the ActiveX skin controls, two Win32 imports and a few shared
' flags. The layout and all the event handlers live in other parts of the same class, so this part
' only fixes which names those parts can use.
Namespace ZenbeNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer-pattern container for non-visual components such as timers, so that they can be
    ''' disposed together with the form; it stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents binds any Handles clause to whatever instance is currently in the field, so
    ''' assigning a new button here moves the handlers to that new button.
    ''' </summary>
    Friend WithEvents btnAddCamera As System.Windows.Forms.Button
    Friend WithEvents lblTime As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can update labels such as
    ''' lblTime directly without Invoke.
    ''' </summary>
    Friend WithEvents tmrTime As System.Windows.Forms.Timer
    Friend WithEvents lblHDDCpt As System.Windows.Forms.Label
    Friend WithEvents lblTimeCpt As System.Windows.Forms.Label
    ''' <summary>
    ''' The field has the same name as its type, so inside this class the bare name OpenFileDialog
    ''' means this field, and the type has to be written fully qualified.
    ''' </summary>
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Sixteen panels, vpCam0 through vpCam15, are declared out of numeric order; declaration order
    ''' has no effect, so any code that needs them by index has to map the names itself.
    ''' </summary>
    Friend WithEvents vpCam0 As System.Windows.Forms.Panel
    ''' <summary>
    ''' AxSkinForm fields are AxHost wrappers generated from an ActiveX library, and AxHost can only
    ''' be created on an STA thread; there are sixteen of them, numbered 0 through 15.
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents chkResumeRecord As System.Windows.Forms.CheckBox
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnSaveAs As System.Windows.Forms.Button
    Friend WithEvents palRecord As System.Windows.Forms.Panel
    Friend WithEvents grpRecordPath As System.Windows.Forms.GroupBox
    Friend WithEvents btnRecodPathBrowse As System.Windows.Forms.Button
    Friend WithEvents lblRecordPath As System.Windows.Forms.Label
    Friend WithEvents grpSplitFileSize As System.Windows.Forms.GroupBox
    Friend WithEvents lblMB As System.Windows.Forms.Label
    Friend WithEvents cboFileSize As System.Windows.Forms.ComboBox
    Friend WithEvents btnApplyRecording As System.Windows.Forms.Button
    Friend WithEvents grpSpacePerCamera As System.Windows.Forms.GroupBox
    Friend WithEvents palOther As System.Windows.Forms.Panel
    Friend WithEvents grpScanDelay As System.Windows.Forms.GroupBox
    Friend WithEvents btnApplyOther As System.Windows.Forms.Button
    Friend WithEvents lblScanSeconds As System.Windows.Forms.Label
    Friend WithEvents palProxy As System.Windows.Forms.Panel
    Friend WithEvents btnApplyProxy As System.Windows.Forms.Button
    Friend WithEvents palMotion As System.Windows.Forms.Panel
    Friend WithEvents btnApplyMotion As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSendMail As System.Windows.Forms.CheckBox
    Friend WithEvents chkTriggerOut As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAlarmBrowse As System.Windows.Forms.Button
    Friend WithEvents lblPlayFileName As System.Windows.Forms.Label
    Friend WithEvents lblFreeSpace As System.Windows.Forms.Label
    Friend WithEvents lblHDFreeSpace As System.Windows.Forms.Label
    Friend WithEvents AxSkinForm15 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm14 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm13 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm12 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm11 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm10 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents AxSkinForm8 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A second Windows Forms timer with its own Tick event, independent of tmrTime.
    ''' </summary>
    Friend WithEvents tmrStart As System.Windows.Forms.Timer
    Friend WithEvents palAbout As System.Windows.Forms.Panel
    Friend WithEvents lblDisclaimer As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    '---Declare API---
    Public Declare Function GetShortPathName Lib "kernel32" Alias "GetShortPathNameA" (ByVal lpszLongPath As String, ByVal lpszShortPath As String, ByVal cchBuffer As Integer) As Integer
    ''' <summary>
    ''' ANSI MCI entry point. The caller must pass a return string already filled to uReturnLength
    ''' characters, because the API writes into that buffer. A zero result means success and any
    ''' other value is an MCI error code.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer

    '---Global Variable---
    Public bPoint As Boolean
    ''' <summary>
    ''' Public, so code outside this form can read and set it; like every Boolean field, it starts
    ''' as False.
    ''' </summary>
    Public m_bCameraReset As Boolean
    Public m_bBypassButton As Boolean
    Public m_bClose As Boolean
    ''' <summary>
    ''' Private first-run flags; both start as False until some code in this class sets them.
    ''' </summary>
    Private m_bFirst As Boolean
    Private m_bFirstStart As Boolean
End Class
End Namespace
