' Holds the program's shared state as module-level fields, plus the structures they use, which the
' main form reads and writes directly. Per-camera tables are flat arrays indexed by camera slot,
' with date ranges and weekly half-hour cells packed at fixed strides. ScheduleInfo records which
' schedule started each camera's recording.
Imports System

Namespace ZenbeNix
Module modGlobal

    Public SysInfo As stSysInfo
    Public CamBg(MAX_NUMBER_OF_CAMERAS - 1) As PictureBox
    Public CamInfo(MAX_NUMBER_OF_CAMERAS - 1) As stCamInfo
    Public TmpCamInfo As stCamInfo

    ''' <summary>
    ''' Declared without a type, so its elements are Object and are converted to Integer when used
    ''' as indexes. It maps each display or list position to a camera slot.
    ''' </summary>
    Public m_iCamNo(MAX_NUMBER_OF_CAMERAS - 1)  'Assign camera order 

    Public m_bRefreshList As Boolean
    ''' <summary>
    ''' A range's start and stop dates share one position: range r of slot c is at c*5+r, and
    ''' m_iTotalDatesSch gives how many are in use.
    ''' </summary>
    Public m_dStartDate(MAX_NUMBER_OF_CAMERAS * MAX_NUMBER_OF_DATES - 1) As Date
    Public m_dStopDate(MAX_NUMBER_OF_CAMERAS * MAX_NUMBER_OF_DATES - 1) As Date
    Public m_iTotalDatesSch(MAX_NUMBER_OF_CAMERAS - 1) As Integer   'Total schedule number user assign for each camera
    ''' <summary>
    ''' Holds 16 cameras of 7 days of 48 half-hour cells, 5376 in all; slot c, weekday d, cell s is
    ''' at c*336 + d*48 + s.
    ''' </summary>
    Public m_bDaysSch(MAX_NUMBER_OF_CAMERAS * 7 * MAX_NUMBER_OF_DAYS - 1) As Boolean
    Public m_bTmpDays(MAX_NUMBER_OF_DAYS - 1) As Boolean
    Public m_bAddNewDatesSchedule As Boolean
    Public m_dNewStartDate As Date
    Public m_dNewStopDate As Date
    Public m_iNewStartHour As Integer
    Public m_iNewStopHour As Integer
    Public m_iNewStartMinute As Integer
    Public m_iNewStopMinute As Integer

    Public m_sLoginID As String
    Public m_sLoginPWD As String
    Public m_bBypassActive As Boolean

    Public ScheduleInfo(MAX_NUMBER_OF_CAMERAS - 1) As stScheduleRecordingInfo


End Module
''' <summary>
''' Program-wide state and settings; ViewMode 0 to 3 are the 1, 4, 9 and 16 layouts and 4 is scan.
''' </summary>
Public Structure stSysInfo
    Public ActiveCam, LastActiveCam, ViewMode, LoginMode As Integer
    Public SettingMode, FullScreenMode, ScanMode, LockMode, AddCamWnd, LoginWnd As Boolean
    Public CamCount, ScanDelay, ScanIndex, MotionSensitivity, FileSize, MailInterval, ReservedSpace As Integer
    Public RecycleSize As Long
    Public EnableRecycle, EnableProxyServer, BypassLocalIP As Boolean
    Public ProxyServerPort As Integer
    Public SnapshotPath, Profile, RecordPath, ProxyServerHost, MailFile, MailFrom, MailHost, MailID, MailPWD, MailSubject, MailTo, AdminID, AdminPWD As String
End Structure

''' <summary>
''' Per-camera slot settings and live state. The schedule timer reads IsRecord and IsScheduleRecord
''' to choose between starting and stopping.
''' </summary>
Public Structure stCamInfo
    Public RemoteHost, UserName, Password, Name, Location, MacAddress, MusicFile As String
    Public Port, Index, Sensitivity, Sensitivity0, Sensitivity1, Sensitivity2, AlarmType, PrevViewhWnd, PrevViewWidth, PrevViewHeight, DaysTotalSchedule As Integer
    Public IsAssign, Alarm, SendMail, IsSendMail, TriggerOut, MotionRecording, EnableRecycle, IsRecord, IsScheduleRecord, IsMotionRecord, IsListen, IsTalk, IsShowMotionText As Boolean
    Public LastSendMailTime, MotionTextTime As Date
End Structure

''' <summary>
''' Type 0 is a date range (Index into the slot's ranges), 1 the weekly grid (IndexoOfDay is the half hour).
''' </summary>
Public Structure stScheduleRecordingInfo
    Public Type, Index, DayOfWeek, IndexoOfDay As Integer
End Structure

Public Enum ViewMode
    OneView = 0
    FourView = 1
    NineView = 2
End Enum
End Namespace
