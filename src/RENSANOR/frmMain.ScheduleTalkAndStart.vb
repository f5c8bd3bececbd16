' Runs a camera form's timed work: a schedule timer that starts and stops recording for each
' camera, using either dated windows or a weekly grid of half-hour slots, and a start-up timer
' that begins live playback and then turns on the schedule and motion-sensitivity timers. Cameras
' are reached through m_iCamNo, which maps a list position to the index used for CamInfo, Cam,
' ScheduleInfo and the schedule arrays. The weekly grid m_bDaysSch holds 336 flags per camera (7
' days × 48 half-hours); the tick reads it and the schedule list view displays it. ScheduleInfo
' records which window started a recording, so later ticks know when to stop it. The rest toggles
' two-way talk and its button images, opens a camera's web address, resets one camera's state, and
' loads the main settings file into SysInfo, returning a status code.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports System.Math
Imports System.IO.File
Imports System.Data.SqlClient
'*****************************************************************************************
Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Declares the Win32 Sleep call, which blocks the calling thread (here the UI thread) for the
    ''' given number of milliseconds.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    '----------------------------------------------------------------
    Private Sub btnClearTemp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iItem As Integer
        ' Unchecks the 48 half-hour rows of the schedule list, which covers 00:00 to 23:30, so the
        ' list must hold at least 48 items. Only the check boxes change here; m_bDaysSch is not
        ' touched.
        If SysInfo.CamCount > 0 And lvDaysSchedule.Items.Count > 0 Then
            For iItem = 0 To 47
                lvDaysSchedule.Items.Item(iItem).Checked = False
            Next iItem
        End If
    End Sub
    ''' <summary>
    ''' Runs on each tmrSchedule tick and visits every configured camera. A camera that is neither
    ''' recording nor schedule-recording is tested first against its dated windows, then against the
    ''' weekly grid. A camera that is already schedule-recording is only tested for the end of the
    ''' window that started it.
    ''' </summary>
    Private Sub tmrSchedule_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSchedule.Tick
        '############################################################################################
        Dim j As Integer
        Dim sSaveTime As String
        Dim dSaveTime As Date
        Dim dToDay As Date
        Dim sMinute As String
        Dim dSaveCommand As Date
        Dim iDayOfWeek As Integer
        Dim iTimeOfDay As Integer
        Dim iHalfHour As Integer
        Dim iIndex As Integer
        Dim dNow As Date
        Dim iSearchIndex As Integer
        Dim bIsDelete As Boolean
        Dim bFoundSch As Boolean
        If SysInfo.CamCount < 1 Then Exit Sub

        For j = 0 To SysInfo.CamCount - 1
            '--------------------------------------------
            bFoundSch = False
            '##############################################################################################
            ' Monthday
            '##############################################################################################
            If Not CamInfo(m_iCamNo(j)).IsRecord And Not CamInfo(m_iCamNo(j)).IsScheduleRecord Then
                ' Dated windows: each camera owns a block of five slots in m_dStartDate and
                ' m_dStopDate at offset camera × 5, and m_iTotalDatesSch gives how many of those
                ' slots are in use. For example, camera 2, window 1 reads index 11.
                If m_iTotalDatesSch(m_iCamNo(j)) > 0 Then
                    For iSearchIndex = 0 To m_iTotalDatesSch(m_iCamNo(j)) - 1
                        dSaveTime = m_dStartDate(iSearchIndex + m_iCamNo(j) * 5) 'Save Record Start Time
                        ' A window matches when start <= Now <= stop, with both ends inclusive.
                        ' The first match in slot order wins and the loop exits.
                        If dSaveTime <= Now Then
                            dSaveTime = m_dStopDate(iSearchIndex + m_iCamNo(j) * 5)  'Save Record End Time
                            If dSaveTime >= Now Then
                                '------------------------------
                                'check space enough or not
                                bIsDelete = CheckOneCameraRecordSpace(m_iCamNo(j))
                                ' bIsDelete holds the space check result, and True lets recording
                                ' go ahead. On False the status shows DiskFull and no recording
                                ' starts, yet the schedule still counts as found, so the weekly
                                ' grid is not tried on this tick.
                                If bIsDelete = True Then
                                    cmdRecord.Image = My.Resources._002_d
                                Else
                                    PutStatusText(CamInfo(m_iCamNo(j)).Index, "Record", "DiskFull")
                                End If
                                '---save schedule type and index
                                ScheduleInfo(m_iCamNo(j)).Type = 0
                                ' Type 0 together with the slot number (not the flat array index)
                                ' is what the stop branch later uses to find this window's stop
                                ' date.
                                ScheduleInfo(m_iCamNo(j)).Index = iSearchIndex
                                If bIsDelete = True Then CamStartRecord(m_iCamNo(j), 1, 0, 0)
                                bFoundSch = True
                                Exit For
                            End If
                        End If
                    Next iSearchIndex
                End If

                '##############################################################################################
                ' Weekday
                '##############################################################################################
                If Not bFoundSch Then
                    ' Weekly grid: the current time picks one of 48 half-hour slots, where slot =
                    ' hour × 2, plus 1 when the minute is 30 or more. For example, 14:45 gives 14
                    ' × 2 + 1 = 29.
                    dSaveTime = Now
                    dToDay = Now
                    ' DayOfWeek counts Sunday as 0 through Saturday as 6, so this value ranges
                    ' from 0 to 6.
                    iDayOfWeek = dToDay.DayOfWeek
                    iTimeOfDay = dSaveTime.Hour
                    If dSaveTime.Minute < 30 Then
                        iHalfHour = 0
                    Else
                        iHalfHour = 1
                    End If
                    iIndex = (iTimeOfDay * 2) + iHalfHour
                    ' The flat index is camera × 336 + day × 48 + slot. For camera 1 on Tuesday
                    ' (2) at slot 29, that is 336 + 96 + 29 = 461.
                    ' tabDaysSchedule_SelectedIndexChanged reads the same layout.
                    If m_bDaysSch(m_iCamNo(j) * (24 * 2 * 7) + (iDayOfWeek * 24 * 2) + iIndex) Then 'Find have scheduler
                        ' Type 1, together with the saved day and slot, lets the stop branch
                        ' rebuild when this half hour ends; Index keeps the flat grid position.
                        ScheduleInfo(m_iCamNo(j)).Type = 1
                        ScheduleInfo(m_iCamNo(j)).Index = (m_iCamNo(j) * (24 * 2 * 7) + (iDayOfWeek * 24 * 2) + iIndex)
                        ScheduleInfo(m_iCamNo(j)).DayOfWeek = iDayOfWeek
                        ScheduleInfo(m_iCamNo(j)).IndexoOfDay = iIndex
                        CamStartRecord(m_iCamNo(j), 1, 0, 0)
                    End If
                End If

            Else
                ' Only recordings started by the schedule are stopped here. A camera with IsRecord
                ' set and IsScheduleRecord clear passes through the tick unchanged.
                If CamInfo(m_iCamNo(j)).IsScheduleRecord Then
                    If ScheduleInfo(m_iCamNo(j)).Type = 0 Then
                        '##############################################################################################
                        ' Monthday Search Stop time
                        '##############################################################################################
                        dSaveTime = m_dStopDate(ScheduleInfo(m_iCamNo(j)).Index + m_iCamNo(j) * 5)  'Save Record End Time
                        ' Recording stops once the window's stop time has been reached or passed,
                        ' checked on each tick.
                        If dSaveTime <= Now Then
                            CamStopRecord(m_iCamNo(j), 1, 0, 0)
                        End If
                    Else
                        '##############################################################################################
                        ' Weekday Search Stop Time
                        '##############################################################################################
                        bFoundSch = False
                        dSaveTime = Now
                        ' If today is still the day the slot belongs to, the code works out when
                        ' that half hour ends. Otherwise the day has rolled over and recording
                        ' stops at once; for example, a 23:30 slot ends at midnight.
                        If dSaveTime.DayOfWeek = ScheduleInfo(m_iCamNo(j)).DayOfWeek Then
                            iIndex = ScheduleInfo(m_iCamNo(j)).IndexoOfDay
                            ' Integer division turns the slot back into its hour, and an odd slot
                            ' means minute 30. For example, slot 29 gives hour 14 and minute 30.
                            iTimeOfDay = iIndex \ 2
                            If iTimeOfDay < 10 Then
                                ' The hour is padded to two digits as text and turned back into a
                                ' number by CInt below, so the text form only feeds the Date
                                ' constructor.
                                sSaveTime = "0" & Trim(Str(iTimeOfDay))
                            Else
                                If iTimeOfDay = 24 Then
                                    sSaveTime = "00"
                                Else
                                    sSaveTime = Trim(Str(iTimeOfDay))
                                End If
                            End If
                            If (iIndex Mod 2) = 1 Then
                                sMinute = "30"
                            Else
                                sMinute = "00"
                            End If
                            ' The stop time is built from the date's parts, so the current culture
                            ' does not matter.
                            dSaveCommand = New Date(dSaveTime.Year, dSaveTime.Month, dSaveTime.Day, CInt(sSaveTime), CInt(sMinute), 0)
                            ' The slot ends 30 minutes after it starts. Slot 29 starts at 14:30,
                            ' so recording stops at 15:00 or on the first tick after that.
                            dNow = DateAdd(DateInterval.Minute, 30, dSaveCommand)

                            If Now >= dNow Then
                                CamStopRecord(m_iCamNo(j), 1, 0, 0)
                            End If
                        Else
                            bFoundSch = True
                            CamStopRecord(m_iCamNo(j), 1, 0, 0)
                        End If
                    End If
                End If
            End If
        Next j
    End Sub
    Private Sub tabDaysSchedule_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iCam As Integer
        Dim iDay As Integer
        Dim iTime As Integer

        ' The combo position maps through m_iCamNo to the camera index, and the tab index is used
        ' directly as the day. Tab 0 must therefore be Sunday to match the DayOfWeek value the
        ' schedule tick reads. Each of the 48 rows shows one half-hour slot of that day.
        iCam = cboSchedule.SelectedIndex
        iDay = tabDaysSchedule.SelectedIndex
        If SysInfo.CamCount > 0 And lvDaysSchedule.Items.Count > 0 Then
            For iTime = 0 To 47
                lvDaysSchedule.Items.Item(iTime).Checked = m_bDaysSch((m_iCamNo(iCam) * (24 * 2 * 7) + (iDay * 24 * 2) + iTime))
            Next iTime
        End If
    End Sub
    Private Sub CreateRecordTempFile(ByVal iCam As Integer)
    End Sub
    ' Talk ...
    '-------------------------------------------------------------------------------------------------------
    Private Sub cmdTalk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTalk.Click
        Dim RetVal As Integer
        ' Several guards must all hold before anything happens: the camera supports talk and has
        ' audio, the form is out of setting and lock modes, at least one camera exists, and the
        ' active camera is assigned. If any fails, the click does nothing. VB's And evaluates both
        ' operands.
        If CamInfo(SysInfo.ActiveCam).SupportTalk And CamInfo(SysInfo.ActiveCam).Audio Then
            If Not SysInfo.SettingMode And Not SysInfo.LockMode Then
                If SysInfo.CamCount > 0 Then
                    If CamInfo(SysInfo.ActiveCam).IsAssign Then
                        ' A click while talking turns talk off, clearing the flag before the
                        ' camera call.
                        If CamInfo(SysInfo.ActiveCam).IsTalk Then
                            CamInfo(SysInfo.ActiveCam).IsTalk = False
                            Cam(SysInfo.ActiveCam).StopAudioTalk()
                            ' Sets the same image that cmdTalk_MouseHover uses for the idle state,
                            ' since the pointer is still over the button.
                            cmdTalk.Image = My.Resources._005_c
                        Else
                            ' The wait cursor and the 200 ms pauses before and after AudioTalk
                            ' hold the UI thread for at least 400 ms plus the call itself.
                            Cursor = System.Windows.Forms.Cursors.WaitCursor
                            Sleep(200)
                            RetVal = Cam(SysInfo.ActiveCam).AudioTalk
                            Sleep(200)
                            Cursor = System.Windows.Forms.Cursors.Arrow
                            ' Only AUDIOTALK_OK sets IsTalk; every other result leaves talk off.
                            ' VB's Select Case does not fall through, so the
                            ' sound-driver-not-found case shows no message, and results not listed
                            ' are not handled.
                            Select Case RetVal
                                Case WARNMESSAGE.AUDIOTALK_OK
                                    CamInfo(SysInfo.ActiveCam).IsTalk = True
                                    cmdTalk.Image = My.Resources._005_d
                                Case WARNMESSAGE.AUDIOTALK_SOUNDDRIVERNOTFOUND
                                Case WARNMESSAGE.AUDIOTALK_AUDIODRIVERNOTIMPLEMENTED
                                    MsgBox(m_sMessage(18) & vbCrLf & m_sMessage(19), MsgBoxStyle.Critical)
                                Case WARNMESSAGE.AUDIOTALK_NOCOMPRESSORFOUND
                                    MsgBox(m_sMessage(18) & vbCrLf & m_sMessage(19), MsgBoxStyle.Critical)
                                Case WARNMESSAGE.AUDIOTALK_NOMIXERFOUND
                                    MsgBox(m_sMessage(3), MsgBoxStyle.Critical)
                                Case WARNMESSAGE.AUDIOTALK_NORECORDDEVICEFOUND
                                    MsgBox(m_sMessage(0), MsgBoxStyle.Critical)
                            End Select
                        End If
                    End If
                End If
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Mouse down and mouse up only force the disabled image _005_e when talk cannot be used;
    ''' otherwise they leave whatever image hover set.
    ''' </summary>
    Private Sub cmdTalk_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTalk.MouseDown
        If CamInfo(SysInfo.ActiveCam).SupportTalk And CamInfo(SysInfo.ActiveCam).Audio Then
            If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Then
                cmdTalk.Image = My.Resources._005_e
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hover shows _005_d while talking and _005_c when idle. The leave handler uses _005_b and
    ''' _005_a for those same two states, and _005_e marks the disabled state in every mouse
    ''' handler.
    ''' </summary>
    Private Sub cmdTalk_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTalk.MouseHover
        If CamInfo(SysInfo.ActiveCam).SupportTalk And CamInfo(SysInfo.ActiveCam).Audio Then
            If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Then
                cmdTalk.Image = My.Resources._005_e
            Else
                If CamInfo(SysInfo.ActiveCam).IsAssign And CamInfo(SysInfo.ActiveCam).IsTalk Then
                    cmdTalk.Image = My.Resources._005_d
                Else
                    cmdTalk.Image = My.Resources._005_c
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts back the resting image for the current state, so the button reflects IsTalk after the
    ''' pointer leaves.
    ''' </summary>
    Private Sub cmdTalk_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTalk.MouseLeave
        If CamInfo(SysInfo.ActiveCam).SupportTalk And CamInfo(SysInfo.ActiveCam).Audio Then
            If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Then
                cmdTalk.Image = My.Resources._005_e
            Else
                If CamInfo(SysInfo.ActiveCam).IsAssign And CamInfo(SysInfo.ActiveCam).IsTalk Then
                    cmdTalk.Image = My.Resources._005_b
                Else
                    cmdTalk.Image = My.Resources._005_a
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same test as MouseDown, so releasing the button keeps the hover image while talk is
    ''' usable.
    ''' </summary>
    Private Sub cmdTalk_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTalk.MouseUp
        If CamInfo(SysInfo.ActiveCam).SupportTalk And CamInfo(SysInfo.ActiveCam).Audio Then
            If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Then
                cmdTalk.Image = My.Resources._005_e
            End If
        End If
    End Sub

    Private Sub BtnLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLinkWebPage.Click
        Dim itm As Integer
        Dim sHost As String

        If lvCameraConfig.Items.Count > 0 Then
            If lvCameraConfig.SelectedItems.Count > 0 Then
                itm = lvCameraConfig.SelectedItems.Item(0).Index

                sHost = "http://" & Trim(CamInfo(m_iCamNo(itm)).RemoteHost) & ":" & CamInfo(m_iCamNo(itm)).Port.ToString.Trim
                WebLink(sHost)

            End If
        End If

    End Sub


    ''' <summary>
    ''' Double-clicking a row builds the same address as the link button and passes it to WebLink.
    ''' </summary>
    Private Sub lvCameraConfig_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvCameraConfig.DoubleClick
        Dim itm As Integer
        Dim sHost As String
        If lvCameraConfig.Items.Count > 0 Then
            If lvCameraConfig.SelectedItems.Count > 0 Then
                itm = lvCameraConfig.SelectedItems.Item(0).Index

                sHost = "http://" & Trim(CamInfo(m_iCamNo(itm)).RemoteHost) & ":" & CamInfo(m_iCamNo(itm)).Port.ToString.Trim
                WebLink(sHost)

            End If

        End If
    End Sub
    Private Sub WebLink(ByVal sHost As String)
        Dim hWnd As Integer
        ' Hands the address to SearchObj.HyperLink; nothing in this method acts on the returned
        ' value.
        hWnd = SearchObj.HyperLink(sHost)
    End Sub
    Private Sub tmrStart_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStart.Tick
        Dim i As Integer
        ' m_bFirstStart is True until the first tick. That tick disables this timer before doing
        ' the start-up work, so the work runs once.
        If m_bFirstStart Then
            tmrStart.Enabled = False
            '----------------------------------------------
            'Play live video
            '----------------------------------------------
            For i = 0 To SysInfo.CamCount - 1
                ' Starts live video for each assigned camera with a 500 ms pause between them, so
                ' n assigned cameras hold the UI thread for at least n × 0.5 seconds.
                If CamInfo(m_iCamNo(i)).IsAssign Then
                    CamPlay(m_iCamNo(i))
                    Sleep(500)
                End If
            Next i
            ' The schedule timer is turned on here only after playback has been started for every
            ' assigned camera.
            tmrSchedule.Enabled = True
            ' 600000 ms is ten minutes. The interval is changed while this timer is disabled.
            tmrStart.Interval = 600000
        End If
        ' The flag is cleared on every tick, which keeps the start-up block above from repeating.
        m_bFirstStart = False
        ' On every tick, including the first, the code reads motion sensitivity for each assigned
        ' camera and then enables tmrMotionSensitivity.
        For i = 0 To SysInfo.CamCount - 1
            If CamInfo(m_iCamNo(i)).IsAssign Then GetCameraMotionSensitivity(m_iCamNo(i))
        Next
        tmrMotionSensitivity.Enabled = True

    End Sub
    '************************************************************************************
    '*  Clear Camera All Information
    '************************************************************************************/
    Private Sub ClearCamera(ByVal iCam As Integer)
        ' Marks the camera unassigned first, then on the Cam object stops talk, listen, normal
        ' recording, motion recording and finally the stream.
        CamInfo(iCam).IsAssign = False
        Cam(iCam).StopAudioTalk()
        Cam(iCam).StopAudioListen()
        Cam(iCam).StopRecord()
        Cam(iCam).StopMotionRecord()
        Cam(iCam).Stop()
        ' Each camera index from 0 to 15 has its own motion timer; an index outside that range
        ' disables no timer.
        Select Case iCam
            Case 0
                tmrMD0.Enabled = False
            Case 1
                tmrMD1.Enabled = False
            Case 2
                tmrMD2.Enabled = False
            Case 3
                tmrMD3.Enabled = False
            Case 4
                tmrMD4.Enabled = False
            Case 5
                tmrMD5.Enabled = False
            Case 6
                tmrMD6.Enabled = False
            Case 7
                tmrMD7.Enabled = False
            Case 8
                tmrMD8.Enabled = False
            Case 9
                tmrMD9.Enabled = False
            Case 10
                tmrMD10.Enabled = False
            Case 11
                tmrMD11.Enabled = False
            Case 12
                tmrMD12.Enabled = False
            Case 13
                tmrMD13.Enabled = False
            Case 14
                tmrMD14.Enabled = False
            Case 15
                tmrMD15.Enabled = False
        End Select
        ' Resets the camera record to fixed values: flags off, counters and AlarmType zero, text
        ' fields empty, port 80, and LastSendMailTime and MotionTextTime set to the current time.
        CamInfo(iCam).Alarm = False
        CamInfo(iCam).AlarmType = 0
        CamInfo(iCam).DaysTotalSchedule = 0
        CamInfo(iCam).EnableRecycle = False
        CamInfo(iCam).IsListen = False
        CamInfo(iCam).IsMotionRecord = False
        CamInfo(iCam).IsRecord = False
        CamInfo(iCam).IsScheduleRecord = False
        CamInfo(iCam).IsSendMail = False
        CamInfo(iCam).IsShowMotionText = False
        CamInfo(iCam).IsTalk = False
        CamInfo(iCam).LastSendMailTime = Now
        CamInfo(iCam).Location = ""
        CamInfo(iCam).MacAddress = ""
        CamInfo(iCam).MotionRecording = False
        CamInfo(iCam).MotionTextTime = Now
        CamInfo(iCam).MusicFile = ""
        CamInfo(iCam).Name = ""
        CamInfo(iCam).Password = "admin"
        CamInfo(iCam).Port = 80
        CamInfo(iCam).RemoteHost = "192.168.0.30"
        CamInfo(iCam).SendMail = False
        CamInfo(iCam).Sensitivity = 0
        CamInfo(iCam).TriggerOut = False
        CamInfo(iCam).UserName = "admin"
    End Sub
    Private Sub nudRecycleSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub
    '************************************************************************************
    '*  Read the main setting file
    '************************************************************************************/
    Private Function ReadMainSettingFile() As Integer
        ' Return codes are 1 when ULView.ulv is missing from the application folder, 2 when its
        ' General ID is missing or different, and 0 after any runtime error. The success path
        ' returns -1, because this starting value is never overwritten there.
        On Error GoTo Err_Handle
        Dim sTempData As String
        Dim sPetchData As String
        ReadMainSettingFile = -1
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\ULView.ulv") = False Then
            Return 1
        Else
            ' Reads the whole file as one string, and PetchString picks each value from it by
            ' section General and a key. The last argument is 1 for text settings, 0 for numeric
            ' ones and 2 for BypassLocalIP.
            sTempData = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\ULView.ulv")

            '############################################################################################
            ' Get ID
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "ID", 1)
            If sPetchData <> "" Then
                ' The trimmed ID must equal the fixed text exactly; otherwise the function returns
                ' before any setting is changed.
                If Trim(sPetchData) <> "Asa" Then
                    Return 2
                End If
            Else
                ' An empty or missing ID ends the read with 2 before any setting is applied.
                Return 2
            End If

            '************************************************************************************
            '*  Get Profile Information
            '************************************************************************************/
            sPetchData = PetchString(sTempData, "General", "Profile", 1)
            ' Uses the named profile only when that file exists; otherwise Profile falls back to
            ' Camera.ini in the application folder.
            If sPetchData <> "" Then
                If My.Computer.FileSystem.FileExists(sPetchData) Then
                    SysInfo.Profile = Trim(sPetchData)
                Else
                    SysInfo.Profile = My.Application.Info.DirectoryPath & "\Camera.ini"
                End If
            Else
                SysInfo.Profile = My.Application.Info.DirectoryPath & "\Camera.ini"
            End If

            '************************************************************************************
            '*  Get Record Path
            '************************************************************************************/
            sPetchData = PetchString(sTempData, "General", "RecordPath", 1)
            If sPetchData <> "" Then
                ' When RecordPath is empty, recordings go to the application folder.
                SysInfo.RecordPath = Trim(sPetchData)
            Else
                SysInfo.RecordPath = My.Application.Info.DirectoryPath
            End If
            '############################################################################################
            'Get Record File Size
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "FileSize", 0)
            If sPetchData <> "" Then
                ' Val reads the leading number and ignores the rest, so "25 MB" gives 25. Text
                ' with no leading digits gives 0 rather than the default 20, because the default
                ' applies only when the value is empty.
                SysInfo.FileSize = Val(Trim(sPetchData))
            Else
                SysInfo.FileSize = 20
            End If
            '############################################################################################
            'Get Recycle Diskspace Size
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "RecycleSize", 0)
            If sPetchData <> "" Then
                ' The same rule applies here: 1000 is used only when the value is empty, and
                ' non-numeric text becomes 0.
                SysInfo.RecycleSize = Val(Trim(sPetchData))
            Else
                SysInfo.RecycleSize = 1000
            End If

            '############################################################################################
            'Get Proxy Server Host IP
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "ProxyServerHost", 1)
            If sPetchData <> "" Then
                SysInfo.ProxyServerHost = Trim(sPetchData)
            Else
                SysInfo.ProxyServerHost = ""
            End If
            '############################################################################################
            'Get Proxy Server Host Port
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "ProxyServerPort", 0)
            If sPetchData <> "" Then
                ' The port defaults to 8080 only when the value is empty; Val parses it as above.
                SysInfo.ProxyServerPort = Val(Trim(sPetchData))
            Else
                SysInfo.ProxyServerPort = 8080
            End If
            '############################################################################################
            'Get Proxy Server Bypass Local IP
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "BypassLocalIP", 2)
            If sPetchData <> "" Then
                ' CBool accepts True, False or a number. Any other text raises an error that jumps
                ' to Err_Handle, so the function returns 0, CamCount is zeroed, and the remaining
                ' settings stay unread.
                SysInfo.BypassLocalIP = CBool(sPetchData)
            Else
                SysInfo.BypassLocalIP = True
            End If

            '############################################################################################
            'Get Administrator ID
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "Data1", 1)
            ' The Data1 and Data2 keys fill AdminID and AdminPWD; an empty value clears each of
            ' them.
            If sPetchData <> "" Then
                SysInfo.AdminID = Trim(sPetchData)
            Else
                SysInfo.AdminID = ""
            End If
            '############################################################################################
            'Get Administrator PWD
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "Data2", 1)
            If sPetchData <> "" Then
                SysInfo.AdminPWD = Trim(sPetchData)
            Else
                SysInfo.AdminPWD = ""
            End If
            '############################################################################################
            'Get Scan Delay
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "ScanDelay", 0)
            If sPetchData <> "" Then
                ' Defaults to 1 when empty; otherwise Val parses it as above.
                SysInfo.ScanDelay = Val(Trim(sPetchData))
            Else
                SysInfo.ScanDelay = 1
            End If
            '############################################################################################
            'Get Mail Form
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "MailFrom", 1)
            If sPetchData <> "" Then
                SysInfo.MailFrom = Trim(sPetchData)
            Else
                SysInfo.MailFrom = ""
            End If
            '############################################################################################
            'Get Mail To
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "MailTo", 1)
            If sPetchData <> "" Then
                SysInfo.MailTo = Trim(sPetchData)
            Else
                SysInfo.MailTo = ""
            End If
            '############################################################################################
            'Get Mail Host
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "MailHost", 1)
            If sPetchData <> "" Then
                SysInfo.MailHost = Trim(sPetchData)
            Else
                SysInfo.MailHost = ""
            End If
            '############################################################################################
            'Get Mail ID
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "MailID", 1)
            If sPetchData <> "" Then
                SysInfo.MailID = Trim(sPetchData)
            Else
                SysInfo.MailID = ""
            End If
            '############################################################################################
            'Get Mail PWD
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "MailPWD", 1)
            If sPetchData <> "" Then
                SysInfo.MailPWD = Trim(sPetchData)
            Else
                SysInfo.MailPWD = ""
            End If
            '############################################################################################
            'Get Mail Subject
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "MailSubject", 1)
            If sPetchData <> "" Then
                SysInfo.MailSubject = Trim(sPetchData)
            Else
                SysInfo.MailSubject = ""
            End If
            '############################################################################################
            'Get Mail send time interval
            '############################################################################################
            sPetchData = PetchString(sTempData, "General", "MailInterval", 0)
            If sPetchData <> "" Then
                ' Val followed by CInt rounds to a whole number using banker's rounding, so "7.6"
                ' gives 8 and "6.5" gives 6. The result is stored as text, while the empty case
                ' assigns 5 directly.
                SysInfo.MailInterval = CStr(CInt(Val(Trim(sPetchData))))
            Else
                SysInfo.MailInterval = 5
            End If

        End If
        Exit Function
Err_Handle:
        ' Any runtime error in the read lands here. The function returns 0 and sets CamCount to 0,
        ' while settings assigned before the error keep their new values.
        ReadMainSettingFile = 0
        SysInfo.CamCount = 0
        Exit Function
    End Function

End Class
End Namespace
'*****************************************************************************************
