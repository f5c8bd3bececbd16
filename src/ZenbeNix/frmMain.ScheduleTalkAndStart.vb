' Runs scheduled recording, two-way talk, camera web links, startup playback and slot reset for
' the main form. tmrSchedule walks every displayed camera through m_iCamNo. It starts recording
' when a date range or a weekly half-hour cell covers the present time, and stops it when that
' range or cell ends. ScheduleInfo remembers which of the two started the recording. tmrStart's
' first tick starts playback and enables tmrSchedule, and every tick refreshes motion sensitivity.
' The talk handlers toggle audio on the active camera and keep the button image in step with
' IsTalk and the setting and lock modes.
Imports AxULVIEWACTIVEXLib
Imports AxSEARCHDEVICELib
Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Public Define"

#End Region

    ''' <summary>
    ''' Only ticks once tmrStart's first tick enables it. Each tick decides, camera by camera,
    ''' whether scheduled recording should start or stop, reading the clock at each comparison.
    ''' </summary>
    Private Sub tmrSchedule_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSchedule.Tick
        Dim iCam As Integer

        Dim bSchedule As Boolean
        Dim bExist As Boolean

        Dim dStartTime As Date
        Dim dStopTime As Date
        Dim dNowTime As Date

        Dim sHour As String
        Dim sMin As String
        Dim iHour As Integer
        Dim iMin As Integer
        Dim iDaysOfWeek As Integer
        Dim iSection As Integer
        Dim iDSchIndex As Integer
        Dim dTimeFrom As Date
        Dim dTimeTo As Date
        Dim inx As Integer

        If SysInfo.CamCount <= 0 Then
            Exit Sub
        End If

        ' iCam is a display position, and m_iCamNo maps it to the camera slot used for every
        ' table. PutStatusText below takes the position itself.
        For iCam = 0 To (SysInfo.CamCount - 1)
            bExist = False
            ' Only cameras with no recording of either kind are considered for a start. A manual
            ' recording without the schedule flag is left alone on every tick.
            If CamInfo(m_iCamNo(iCam)).IsRecord = False And CamInfo(m_iCamNo(iCam)).IsScheduleRecord = False Then
                If m_iTotalDatesSch(m_iCamNo(iCam)) > 0 Then
                    For inx = 0 To (m_iTotalDatesSch(m_iCamNo(iCam)) - 1)
                        ' Date ranges are stored five per camera, so range inx of slot c sits at
                        ' c*5+inx; slot 2, range 1 is entry 11. Ranges are tried in order, and the
                        ' first one covering now wins.
                        dStartTime = m_dStartDate(inx + (m_iCamNo(iCam) * MAX_NUMBER_OF_DATES))
                        If dStartTime <= Now Then
                            dStopTime = m_dStopDate(inx + (m_iCamNo(iCam) * MAX_NUMBER_OF_DATES))
                            If dStopTime >= Now Then
                                ' A covering range whose disk check fails still counts as found,
                                ' so the weekly grid is not tried for this camera on this tick.
                                bSchedule = CheckOneCameraRecordSpace(m_iCamNo(iCam))
                                If bSchedule = True Then
                                    CamStartRecord(m_iCamNo(iCam), 1, 0, 0)
                                    cmdRecord.Image = My.Resources._002_d
                                Else
                                    PutStatusText(iCam, "Record", "DiskFull")
                                End If
                                ' Type 0 and the range index let the stop branch find this range's
                                ' stop date on later ticks.
                                ScheduleInfo(m_iCamNo(iCam)).Type = 0
                                ScheduleInfo(m_iCamNo(iCam)).Index = inx
                                bExist = True
                                Exit For
                            End If
                        End If
                    Next
                End If

                If bExist = False Then
                    dNowTime = Now
                    iDaysOfWeek = Now.DayOfWeek
                    iHour = dNowTime.Hour
                    ' The day splits into 48 half-hour cells: 14:45 gives iHour 14 and iMin 1, so
                    ' iSection is 29.
                    If dNowTime.Minute < 30 Then
                        iMin = 0
                    Else
                        iMin = 1
                    End If
                    iSection = (iHour * 2) + iMin
                    ' Each camera owns 7*48 = 336 cells and each weekday owns 48. On a Wednesday
                    ' (DayOfWeek 3) at 14:45 for slot 2, the index is 672+144+29 = 845.
                    iDSchIndex = (m_iCamNo(iCam) * MAX_NUMBER_OF_DAYS * 7) + (iDaysOfWeek * MAX_NUMBER_OF_DAYS) + iSection
                    If m_bDaysSch(iDSchIndex) = True Then
                        ' The weekday and cell are kept so the stop branch can rebuild this
                        ' half-hour window later.
                        ScheduleInfo(m_iCamNo(iCam)).Type = 1
                        ScheduleInfo(m_iCamNo(iCam)).Index = iDSchIndex
                        ScheduleInfo(m_iCamNo(iCam)).DayOfWeek = iDaysOfWeek
                        ScheduleInfo(m_iCamNo(iCam)).IndexoOfDay = iSection
                        CamStartRecord(m_iCamNo(iCam), 1, 0, 0)
                    End If
                End If
            ElseIf CamInfo(m_iCamNo(iCam)).IsScheduleRecord = True Then
                ' Type 0 stops as soon as the stored range's stop date has passed. Type 1 checks
                ' the stored half-hour cell instead.
                If ScheduleInfo(m_iCamNo(iCam)).Type = 0 Then
                    dStopTime = m_dStopDate(ScheduleInfo(m_iCamNo(iCam)).Index + (m_iCamNo(iCam) * MAX_NUMBER_OF_DATES))
                    If dStopTime <= Now Then
                        CamStopRecord(m_iCamNo(iCam), 1, 0, 0)
                    End If
                Else
                    bExist = False
                    dNowTime = Now
                    ' A half hour ends on the day it starts, so once the weekday differs from the
                    ' one stored when it started, the slot is over.
                    If dNowTime.DayOfWeek = ScheduleInfo(m_iCamNo(iCam)).DayOfWeek Then
                        iDSchIndex = ScheduleInfo(m_iCamNo(iCam)).IndexoOfDay
                        ' Halving the cell number gives the hour, and its odd/even bit gives the
                        ' minute: cell 29 is hour 14, minute 30.
                        iHour = iDSchIndex \ 2
                        If iHour < 10 Then
                            sHour = "0" & Trim(Str(iHour))
                        ElseIf iHour = 24 Then
                            sHour = "00"
                        Else
                            sHour = Trim(Str(iHour))
                        End If
                        If (iDSchIndex Mod 2) = 1 Then
                            sMin = "30"
                        Else
                            sMin = "00"
                        End If
                        ' The slot start is rebuilt on today's date from its parts, whatever the
                        ' culture, so the stop time is always the end of today's matching half-hour.
                        dTimeFrom = New Date(dNowTime.Year, dNowTime.Month, dNowTime.Day, CInt(sHour), CInt(sMin), 0)
                        ' For cell 29 the window is 14:30 to 15:00 today, so recording stops on
                        ' the first tick at or after 15:00.
                        dTimeTo = DateAdd(DateInterval.Minute, 30, dTimeFrom)
                        If Now >= dTimeTo Then
                            CamStopRecord(m_iCamNo(iCam), 1, 0, 0)
                        End If
                    Else
                        CamStopRecord(m_iCamNo(iCam), 1, 0, 0)
                    End If

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Shows the weekly grid for the chosen tab's day, for the camera picked in cboSchedule.
    ''' cboSchedule's index goes through m_iCamNo like a display position.
    ''' </summary>
    Private Sub tabDaysSchedule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabDaysSchedule.SelectedIndexChanged
        Dim iDay As Integer
        Dim i As Integer
        Dim iSel As Integer = cboSchedule.SelectedIndex

        iDay = tabDaysSchedule.SelectedIndex
        If SysInfo.CamCount > 0 And lvDaysSchedule.Items.Count > 0 Then
            ' Rewrites all 48 check marks, one per half hour, so lvDaysSchedule must hold at least
            ' 48 items. Cell i of day d for slot c is read from c*336 + d*48 + i.
            For i = 0 To 47
                lvDaysSchedule.Items(i).Checked = m_bDaysSch((m_iCamNo(iSel) * MAX_NUMBER_OF_DAYS * 7) + (MAX_NUMBER_OF_DAYS * iDay) + i)
            Next
        End If

    End Sub

    Private Sub CreateRecordTempFile(ByVal iCam As Integer)

    End Sub

    ''' <summary>
    ''' Toggles two-way audio on the active camera. Nothing happens in setting or lock mode, with no
    ''' cameras, or when the active camera is unassigned.
    ''' </summary>
    Private Sub cmdTalk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTalk.Click
        Dim iRet As Integer

        If SysInfo.SettingMode = False And SysInfo.LockMode = False Then
            If SysInfo.CamCount > 0 Then
                If CamInfo(SysInfo.ActiveCam).IsAssign = True Then
                    ' IsTalk is the only record of talk state, and the mouse handlers read it to
                    ' pick the button image.
                    If CamInfo(SysInfo.ActiveCam).IsTalk = True Then
                        CamInfo(SysInfo.ActiveCam).IsTalk = False
                        Cam(SysInfo.ActiveCam).StopAudioTalk()
                        cmdTalk.Image = My.Resources._005_c
                    Else
                        Me.Cursor = Cursors.WaitCursor
                        ' The wait cursor stays up for the AudioTalk call plus a 200 ms pause on
                        ' each side of it.
                        Call Sleep(200)
                        iRet = Cam(SysInfo.ActiveCam).AudioTalk()
                        Call Sleep(200)
                        Me.Cursor = Cursors.Arrow

                        ' AudioTalk returning -1 (FT_OK) is the only case that sets IsTalk. A 0
                        ' changes nothing silently; 1 and 2 mean the speaker is busy, 3 a failed
                        ' connection and 4 a disabled speaker. Any other value does nothing.
                        Select Case iRet
                            Case -1
                                CamInfo(SysInfo.ActiveCam).IsTalk = True
                                cmdTalk.Image = My.Resources._005_d
                            Case 0
                            Case 1
                                MsgBox("Speaker is occupied." & vbCrLf & "Please try again later.", MsgBoxStyle.Critical)
                            Case 2
                                MsgBox("Speaker is occupied." & vbCrLf & "Please try again later.", MsgBoxStyle.Critical)
                            Case 3
                                MsgBox("Failed to connect camera.", MsgBoxStyle.Critical)
                            Case 4
                                MsgBox("Camera speaker is disable.", MsgBoxStyle.Critical)
                        End Select
                    End If

                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Image _005_e marks the button as unavailable. The same test of setting mode, lock mode and
    ''' camera count appears in all four mouse handlers.
    ''' </summary>
    Private Sub cmdTalk_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTalk.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdTalk.Image = My.Resources._005_e
        End If

    End Sub

    ''' <summary>
    ''' When the button is available, hovering shows _005_d while talking and _005_c otherwise, the
    ''' same images cmdTalk_Click sets.
    ''' </summary>
    Private Sub cmdTalk_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTalk.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdTalk.Image = My.Resources._005_e
        Else
            If CamInfo(SysInfo.ActiveCam).IsAssign = True And CamInfo(SysInfo.ActiveCam).IsTalk = True Then
                cmdTalk.Image = My.Resources._005_d
            Else
                cmdTalk.Image = My.Resources._005_c
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaving the button shows _005_b while talking and _005_a otherwise, so the hover images
    ''' appear only while the pointer is over it.
    ''' </summary>
    Private Sub cmdTalk_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTalk.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdTalk.Image = My.Resources._005_e
        Else
            If CamInfo(SysInfo.ActiveCam).IsAssign = True And CamInfo(SysInfo.ActiveCam).IsTalk = True Then
                cmdTalk.Image = My.Resources._005_b
            Else
                cmdTalk.Image = My.Resources._005_a
            End If
        End If

    End Sub

    Private Sub cmdTalk_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTalk.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdTalk.Image = My.Resources._005_e
        End If

    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub BtnLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLink.Click
        Dim iSel As Integer
        Dim sURL As String

        If lvCameraConfig.Items.Count > 0 Then
            If lvCameraConfig.SelectedItems.Count > 0 Then
                iSel = lvCameraConfig.SelectedItems(0).Index
                sURL = "http://" & Trim(CamInfo(m_iCamNo(iSel)).RemoteHost) & ":" & CamInfo(m_iCamNo(iSel)).Port.ToString.Trim
                WebLink(sURL)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Builds the same URL as BtnLink_Click, from the selected row, when the list is
    ''' double-clicked.
    ''' </summary>
    Private Sub lvCameraConfig_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvCameraConfig.DoubleClick
        Dim iSel As Integer
        Dim sURL As String

        If lvCameraConfig.Items.Count > 0 Then
            If lvCameraConfig.SelectedItems.Count > 0 Then
                iSel = lvCameraConfig.SelectedItems(0).Index
                sURL = "http://" & Trim(CamInfo(m_iCamNo(iSel)).RemoteHost) & ":" & CamInfo(m_iCamNo(iSel)).Port.ToString.Trim
                WebLink(sURL)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Both link handlers pass through here, and the return code of SearchObj.HyperLink is not
    ''' acted on.
    ''' </summary>
    Private Sub WebLink(ByVal sHost As String)
        Dim iRet As Integer

        iRet = SearchObj.HyperLink(sHost)

    End Sub


    ''' <summary>
    ''' The first tick starts playback and hands over to tmrSchedule. Every tick, the first
    ''' included, re-reads motion sensitivity for each assigned camera.
    ''' </summary>
    Private Sub tmrStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStart.Tick
        Dim i As Integer

        'Play cameras
        If m_bFirstStart = True Then
            tmrStart.Enabled = False

            For i = 0 To (SysInfo.CamCount - 1)
                If CamInfo(m_iCamNo(i)).IsAssign = True Then
                    ' Cameras start one at a time with 500 ms between them, so 16 assigned cameras
                    ' add about 8 seconds before scheduling begins.
                    CamPlay(m_iCamNo(i))
                    Call Sleep(500)
                End If
            Next
            ' Scheduling is enabled only after playback has been started for every assigned
            ' camera.
            tmrSchedule.Enabled = True

            ' 60 * 10000 ms is 600,000 ms, so later ticks come every ten minutes.
            tmrStart.Interval = 60 * 10000
            tmrStart.Enabled = True
        End If

        ' Cleared on every tick, so only the first run takes the block above.
        m_bFirstStart = False
        For i = 0 To (SysInfo.CamCount - 1)
            If CamInfo(m_iCamNo(i)).IsAssign = True Then
                GetCameraMotionSensitivity(m_iCamNo(i))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns a slot to the unassigned state: its streams and recordings stop, its motion timer is
    ''' disabled and its fields take default values.
    ''' </summary>
    Private Sub ClearCamera(ByVal iCam As Integer)
        '------------------------------------------------
        'Purpose:    To clear camera parameter
        '------------------------------------------------

        CamInfo(iCam).IsAssign = False
        ' Each audio and recording activity is stopped before the stream itself.
        Cam(iCam).StopAudioTalk()
        Cam(iCam).StopAudioListen()
        Cam(iCam).StopRecord()
        Cam(iCam).StopMotionRecord()
        Cam(iCam).Stop()

        ' Slots 0 to 15 each have their own motion timer; a slot outside that range disables none.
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

        ' Only the fields set below are reset. Index, Sensitivity0 to Sensitivity2 and the preview
        ' window fields keep their values.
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
        ' Connection settings go back to fixed defaults rather than blanks, so a cleared slot
        ' still holds a complete address and login.
        CamInfo(iCam).Password = "admin"
        CamInfo(iCam).Port = 80
        CamInfo(iCam).RemoteHost = "192.168.0.30"
        CamInfo(iCam).SendMail = False
        CamInfo(iCam).Sensitivity = 0
        CamInfo(iCam).TriggerOut = False
        CamInfo(iCam).UserName = "admin"

    End Sub

    Private Sub nudRecycleSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudRecycleSize.KeyPress

    End Sub


End Class
End Namespace
