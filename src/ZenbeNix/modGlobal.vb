Imports System

Namespace ZenbeNix
Module modGlobal

    Public SysInfo As stSysInfo
    Public CamBg(MAX_NUMBER_OF_CAMERAS - 1) As PictureBox
    Public CamInfo(MAX_NUMBER_OF_CAMERAS - 1) As stCamInfo
    Public TmpCamInfo As stCamInfo

    ''' <summary>
    ''' Maps a display or list position to a CamInfo slot, and every per-camera array is indexed by
    ''' the mapped slot.
    ''' </summary>
    Public m_iCamNo(MAX_NUMBER_OF_CAMERAS - 1)  'Assign camera order 

    Public m_bRefreshList As Boolean
    Public m_dStartDate(MAX_NUMBER_OF_CAMERAS * MAX_NUMBER_OF_DATES - 1) As Date
    Public m_dStopDate(MAX_NUMBER_OF_CAMERAS * MAX_NUMBER_OF_DATES - 1) As Date
    Public m_iTotalDatesSch(MAX_NUMBER_OF_CAMERAS - 1) As Integer   'Total schedule number user assign for each camera
    ''' <summary>
    ''' There are 16 * 7 * 48 = 5376 entries, indexed as slot * 336 + weekday * 48 + section.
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

    ''' <summary>
    ''' Holds, for each slot, which schedule started the current recording so the tick can decide
    ''' when to stop it.
    ''' </summary>
    Public ScheduleInfo(MAX_NUMBER_OF_CAMERAS - 1) As stScheduleRecordingInfo


End Module
End Namespace
