' Handles recording, mail and link events from camera controls 9 to 15, and motion-detect events
' from controls 0 to 15, by updating the shared CamInfo array, the status display and the record
' button. Each handler hard-codes its camera index and passes it to HandleChangeFile or
' HandleMotionEvent, so that index must match the control's slot in Cam, CamInfo and the tmrMD
' timers. Motion events sound alarms and write a snapshot to the same temp.jpg path that a
' camera's param1=2 event later mails. They also start, extend or stop motion recording as the
' space checks allow. The space checks measure each camera's host_port folder under
' SysInfo.RecordPath against a quota, and CheckTotalRecordSpace compares the quotas' unused room
' with the drive's free space.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Cam9  '

    Private Sub Cam9_CameraEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam9.CameraEvent
        ' m_bClose is checked first so that no status text or CamInfo flag changes once closing
        ' has started. The param1 codes 1 to 4 are tested in separate If blocks, but since they
        ' are distinct values at most one block runs per event.
        If m_bClose Then Exit Sub
        ' For param1=1, param2 gives the recording notice. A value of 1 ends recording for lack of
        ' space, and 2 and 3 are passed on to HandleChangeFile as iParam 0 and 1. Other param2
        ' values are ignored.
        If eventArgs.param1 = 1 Then
            '  對象已無錄像空間
            If eventArgs.param2 = 1 Then
                PutStatusText(CamInfo(9).Index, "Record", "DiskFull")
                ' Both the manual and the scheduled flag are cleared, so HandleChangeFile's iParam
                ' 1 branch and HandleMotionEvent's space test then treat the camera as not
                ' recording.
                CamInfo(9).IsRecord = False
                CamInfo(9).IsScheduleRecord = False
                ' The record button shows only the active camera's state, so its image is reset
                ' only when this camera is the active one.
                If SysInfo.ActiveCam = 9 Then
                    cmdRecord.Image = My.Resources._002_a
                End If

                '  已產生新檔
            ElseIf eventArgs.param2 = 2 Then
                HandleChangeFile(9, 0)
            ElseIf eventArgs.param2 = 3 Then
                HandleChangeFile(9, 1)
            End If
        End If

        If (eventArgs.param1 = 2) Then
            ' The mail attaches temp.jpg in the application folder. HandleMotionEvent writes its
            ' snapshot to the same path, spelled Temp.jpg, and the two names match on a
            ' case-insensitive Windows file system. IsSendMail is not changed here; only a
            ' param1=3 event clears it.
            Dim Emailres As Integer = Cam(9).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        ' send email completed
        If eventArgs.param1 = 3 Then
            ' Clearing IsSendMail lets HandleMotionEvent take a new mail snapshot on the next
            ' motion event. While it stays True, motion events skip the snapshot.
            CamInfo(9).IsSendMail = False
        End If
        ' link status
        If eventArgs.param1 = 4 Then
            ' param2 values 0, 1 and 2 map to the Link texts On, Conn and Unau. Any other value
            ' leaves the Link status unchanged.
            If eventArgs.param2 = 0 Then
                PutStatusText(CamInfo(9).Index, "Link", "On")
            ElseIf (eventArgs.param2 = 1) Then
                PutStatusText(CamInfo(9).Index, "Link", "Conn")
            ElseIf (eventArgs.param2 = 2) Then
                PutStatusText(CamInfo(9).Index, "Link", "Unau")
            End If
        End If

    End Sub

    'Cam10  '

    Private Sub Cam10_CameraEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam10.CameraEvent
        ' This handler follows the same flow as the Cam9 handler, with index 10 fixed in every
        ' CamInfo, Cam, ActiveCam and HandleChangeFile reference. A change to one of these seven
        ' handlers has to be repeated in all of them.
        If m_bClose Then Exit Sub
        If eventArgs.param1 = 1 Then
            '  對象已無錄像空間
            If eventArgs.param2 = 1 Then
                PutStatusText(CamInfo(10).Index, "Record", "DiskFull")
                CamInfo(10).IsRecord = False
                CamInfo(10).IsScheduleRecord = False
                If SysInfo.ActiveCam = 10 Then
                    cmdRecord.Image = My.Resources._002_a
                End If

                '  已產生新檔
            ElseIf eventArgs.param2 = 2 Then
                HandleChangeFile(10, 0)
            ElseIf eventArgs.param2 = 3 Then
                HandleChangeFile(10, 1)
            End If
        End If

        If (eventArgs.param1 = 2) Then
            Dim Emailres As Integer = Cam(10).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        ' send email completed
        If eventArgs.param1 = 3 Then
            CamInfo(10).IsSendMail = False
        End If
        ' link status
        If eventArgs.param1 = 4 Then
            If eventArgs.param2 = 0 Then
                PutStatusText(CamInfo(10).Index, "Link", "On")
            ElseIf (eventArgs.param2 = 1) Then
                PutStatusText(CamInfo(10).Index, "Link", "Conn")
            ElseIf (eventArgs.param2 = 2) Then
                PutStatusText(CamInfo(10).Index, "Link", "Unau")
            End If
        End If

    End Sub

    'Cam11  '

    Private Sub Cam11_CameraEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam11.CameraEvent
        ' This is the same event flow as Cam9, fixed to slot 11. If this index is mistyped, the
        ' event updates another camera's flags and status.
        If m_bClose Then Exit Sub
        If eventArgs.param1 = 1 Then
            '  對象已無錄像空間
            If eventArgs.param2 = 1 Then
                PutStatusText(CamInfo(11).Index, "Record", "DiskFull")
                CamInfo(11).IsRecord = False
                CamInfo(11).IsScheduleRecord = False
                If SysInfo.ActiveCam = 11 Then
                    cmdRecord.Image = My.Resources._002_a
                End If

                '  已產生新檔
            ElseIf eventArgs.param2 = 2 Then
                HandleChangeFile(11, 0)
            ElseIf eventArgs.param2 = 3 Then
                HandleChangeFile(11, 1)
            End If
        End If

        If (eventArgs.param1 = 2) Then
            Dim Emailres As Integer = Cam(11).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        ' send email completed
        If eventArgs.param1 = 3 Then
            CamInfo(11).IsSendMail = False
        End If
        ' link status
        If eventArgs.param1 = 4 Then
            If eventArgs.param2 = 0 Then
                PutStatusText(CamInfo(11).Index, "Link", "On")
            ElseIf (eventArgs.param2 = 1) Then
                PutStatusText(CamInfo(11).Index, "Link", "Conn")
            ElseIf (eventArgs.param2 = 2) Then
                PutStatusText(CamInfo(11).Index, "Link", "Unau")
            End If
        End If

    End Sub

    'Cam12  '

    Private Sub Cam12_CameraEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam12.CameraEvent
        ' This is the same event flow as Cam9, fixed to slot 12.
        If m_bClose Then Exit Sub
        If eventArgs.param1 = 1 Then
            '  對象已無錄像空間
            If eventArgs.param2 = 1 Then
                PutStatusText(CamInfo(12).Index, "Record", "DiskFull")
                CamInfo(12).IsRecord = False
                CamInfo(12).IsScheduleRecord = False
                If SysInfo.ActiveCam = 12 Then
                    cmdRecord.Image = My.Resources._002_a
                End If

                '  已產生新檔
            ElseIf eventArgs.param2 = 2 Then
                HandleChangeFile(12, 0)
            ElseIf eventArgs.param2 = 3 Then
                HandleChangeFile(12, 1)
            End If
        End If

        If (eventArgs.param1 = 2) Then
            Dim Emailres As Integer = Cam(12).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        ' send email completed
        If eventArgs.param1 = 3 Then
            CamInfo(12).IsSendMail = False
        End If
        ' link status
        If eventArgs.param1 = 4 Then
            If eventArgs.param2 = 0 Then
                PutStatusText(CamInfo(12).Index, "Link", "On")
            ElseIf (eventArgs.param2 = 1) Then
                PutStatusText(CamInfo(12).Index, "Link", "Conn")
            ElseIf (eventArgs.param2 = 2) Then
                PutStatusText(CamInfo(12).Index, "Link", "Unau")
            End If
        End If

    End Sub

    'Cam13  '

    Private Sub Cam13_CameraEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam13.CameraEvent
        ' This is the same event flow as Cam9, fixed to slot 13.
        If m_bClose Then Exit Sub
        If eventArgs.param1 = 1 Then
            '  對象已無錄像空間
            If eventArgs.param2 = 1 Then
                PutStatusText(CamInfo(13).Index, "Record", "DiskFull")
                CamInfo(13).IsRecord = False
                CamInfo(13).IsScheduleRecord = False
                If SysInfo.ActiveCam = 13 Then
                    cmdRecord.Image = My.Resources._002_a
                End If

                '  已產生新檔
            ElseIf eventArgs.param2 = 2 Then
                HandleChangeFile(13, 0)
            ElseIf eventArgs.param2 = 3 Then
                HandleChangeFile(13, 1)
            End If
        End If

        If (eventArgs.param1 = 2) Then
            Dim Emailres As Integer = Cam(13).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        ' send email completed
        If eventArgs.param1 = 3 Then
            CamInfo(13).IsSendMail = False
        End If
        ' link status
        If eventArgs.param1 = 4 Then
            If eventArgs.param2 = 0 Then
                PutStatusText(CamInfo(13).Index, "Link", "On")
            ElseIf (eventArgs.param2 = 1) Then
                PutStatusText(CamInfo(13).Index, "Link", "Conn")
            ElseIf (eventArgs.param2 = 2) Then
                PutStatusText(CamInfo(13).Index, "Link", "Unau")
            End If
        End If

    End Sub

    'Cam14  '

    Private Sub Cam14_CameraEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam14.CameraEvent
        ' This is the same event flow as Cam9, fixed to slot 14.
        If m_bClose Then Exit Sub
        If eventArgs.param1 = 1 Then
            '  對象已無錄像空間
            If eventArgs.param2 = 1 Then
                PutStatusText(CamInfo(14).Index, "Record", "DiskFull")
                CamInfo(14).IsRecord = False
                CamInfo(14).IsScheduleRecord = False
                If SysInfo.ActiveCam = 14 Then
                    cmdRecord.Image = My.Resources._002_a
                End If

                '  已產生新檔
            ElseIf eventArgs.param2 = 2 Then
                HandleChangeFile(14, 0)
            ElseIf eventArgs.param2 = 3 Then
                HandleChangeFile(14, 1)
            End If
        End If

        If (eventArgs.param1 = 2) Then
            Dim Emailres As Integer = Cam(14).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        ' send email completed
        If eventArgs.param1 = 3 Then
            CamInfo(14).IsSendMail = False
        End If
        ' link status
        If eventArgs.param1 = 4 Then
            If eventArgs.param2 = 0 Then
                PutStatusText(CamInfo(14).Index, "Link", "On")
            ElseIf (eventArgs.param2 = 1) Then
                PutStatusText(CamInfo(14).Index, "Link", "Conn")
            ElseIf (eventArgs.param2 = 2) Then
                PutStatusText(CamInfo(14).Index, "Link", "Unau")
            End If
        End If

    End Sub

    'Cam15  '

    Private Sub Cam15_CameraEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam15.CameraEvent
        ' This is the same event flow as Cam9, fixed to slot 15, the highest index the tmrMD
        ' Select Case in HandleMotionEvent covers.
        If m_bClose Then Exit Sub
        If eventArgs.param1 = 1 Then
            '  對象已無錄像空間
            If eventArgs.param2 = 1 Then
                PutStatusText(CamInfo(15).Index, "Record", "DiskFull")
                CamInfo(15).IsRecord = False
                CamInfo(15).IsScheduleRecord = False
                If SysInfo.ActiveCam = 15 Then
                    cmdRecord.Image = My.Resources._002_a
                End If

                '  已產生新檔
            ElseIf eventArgs.param2 = 2 Then
                HandleChangeFile(15, 0)
            ElseIf eventArgs.param2 = 3 Then
                HandleChangeFile(15, 1)
            End If
        End If

        If (eventArgs.param1 = 2) Then
            Dim Emailres As Integer = Cam(15).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        ' send email completed
        If eventArgs.param1 = 3 Then
            CamInfo(15).IsSendMail = False
        End If
        ' link status
        If eventArgs.param1 = 4 Then
            If eventArgs.param2 = 0 Then
                PutStatusText(CamInfo(15).Index, "Link", "On")
            ElseIf (eventArgs.param2 = 1) Then
                PutStatusText(CamInfo(15).Index, "Link", "Conn")
            ElseIf (eventArgs.param2 = 2) Then
                PutStatusText(CamInfo(15).Index, "Link", "Unau")
            End If
        End If

    End Sub

    'Cam0  '

    Private Sub Cam0_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam0.MotionDetectEvent
        ' Each motion handler passes the control's two parameters through unchanged.
        ' HandleMotionEvent uses them only to decide on the alarm and the snapshot, and it runs
        ' its other steps even when both are 0.
        HandleMotionEvent(0, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam1  '

    Private Sub Cam1_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam1.MotionDetectEvent
        HandleMotionEvent(1, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam2  '

    Private Sub Cam2_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam2.MotionDetectEvent
        HandleMotionEvent(2, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam3  '

    Private Sub Cam3_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam3.MotionDetectEvent
        HandleMotionEvent(3, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam4  '

    Private Sub Cam4_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam4.MotionDetectEvent
        HandleMotionEvent(4, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam5  '

    Private Sub Cam5_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam5.MotionDetectEvent
        HandleMotionEvent(5, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam6  '

    Private Sub Cam6_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam6.MotionDetectEvent
        HandleMotionEvent(6, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam7  '

    Private Sub Cam7_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam7.MotionDetectEvent
        HandleMotionEvent(7, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam8  '

    Private Sub Cam8_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam8.MotionDetectEvent
        HandleMotionEvent(8, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam9  '

    Private Sub Cam9_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam9.MotionDetectEvent
        HandleMotionEvent(9, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam10  '

    Private Sub Cam10_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam10.MotionDetectEvent
        HandleMotionEvent(10, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam11  '

    Private Sub Cam11_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam11.MotionDetectEvent
        HandleMotionEvent(11, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam12  '

    Private Sub Cam12_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam12.MotionDetectEvent
        HandleMotionEvent(12, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam13  '

    Private Sub Cam13_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam13.MotionDetectEvent
        HandleMotionEvent(13, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam14  '

    Private Sub Cam14_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam14.MotionDetectEvent
        HandleMotionEvent(14, eventArgs.param1, eventArgs.param2)

    End Sub

    'Cam15  '

    Private Sub Cam15_MotionDetectEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam15.MotionDetectEvent
        ' Slot 15 is the last one for which HandleMotionEvent has a tmrMD timer case.
        HandleMotionEvent(15, eventArgs.param1, eventArgs.param2)

    End Sub
    ''' <summary>
    ''' Reacts to a recording-file notice for camera iCam. iParam 0 restarts recording into a new
    ''' file if space allows, and iParam 1 sets the Record and Recycle status to Off once no
    ''' recording mode is active. An unassigned camera is ignored.
    ''' </summary>
    Private Sub HandleChangeFile(ByVal iCam As Integer, ByVal iParam As Integer)
        Dim iRet As Integer
        Dim bDiskFull As Boolean

        bDiskFull = False
        If CamInfo(iCam).IsAssign = False Then Exit Sub
        If iParam = 0 Then  '  產生新檔案
            ' With recycling on, recording restarts only if DoRecycle returns True. With recycling
            ' off, the camera's folder must still be under its RecycleSize quota. Either failure
            ' leaves the camera in the same not-recording state as a param2=1 disk-full event.
            If CamInfo(iCam).EnableRecycle Then
                If DoRecycle(iCam) Then
                    iRet = Cam(iCam).StartRecord
                Else
                    PutStatusText(CamInfo(iCam).Index, "Record", "DiskFull")
                    CamInfo(iCam).IsRecord = False
                    CamInfo(iCam).IsScheduleRecord = False
                    If SysInfo.ActiveCam = iCam Then cmdRecord.Image = My.Resources._002_a
                End If

            Else
                ' CheckOneCameraFolderSpace returns the remaining bytes, and any positive value,
                ' even a single byte, is enough to restart recording.
                If CheckOneCameraFolderSpace(iCam) > 0 Then
                    iRet = Cam(iCam).StartRecord
                Else
                    PutStatusText(CamInfo(iCam).Index, "Record", "DiskFull")
                    CamInfo(iCam).IsRecord = False
                    CamInfo(iCam).IsScheduleRecord = False
                    If SysInfo.ActiveCam = iCam Then cmdRecord.Image = My.Resources._002_a
                End If


            End If
        ElseIf iParam = 1 Then
            ' VB's And does not short-circuit, so all three flags are read. The Off texts appear
            ' only when manual, scheduled and motion recording are all off, so a file that closes
            ' during any of them keeps the Record status.
            If CamInfo(iCam).IsRecord = False And _
                CamInfo(iCam).IsScheduleRecord = False And _
                CamInfo(iCam).IsMotionRecord = False Then
                PutStatusText(CamInfo(iCam).Index, "Record", "Off")
                PutStatusText(CamInfo(iCam).Index, "Recycle", "Off")
            End If

        End If


    End Sub
    ''' <summary>
    ''' Handles one motion notice for camera iCam in this order: alarm and mail snapshot when p1 or
    ''' p2 is positive, then the motion text and status, then the space checks. Those checks may
    ''' stop manual or scheduled recording and may start, extend or stop motion recording.
    ''' </summary>
    Private Sub HandleMotionEvent(ByVal iCam As Integer, ByVal p1 As Integer, ByVal p2 As Integer)
        Dim iNext As Integer

        If m_bClose Then Exit Sub
        ' Only a positive p1 or p2 counts as motion for the alarm and the mail. Zero or negative
        ' values skip this block but still reach the motion text and status below.
        If p1 > 0 Or p2 > 0 Then
            ' Sound plays only for the active camera. AlarmType 0 beeps through SearchObj,
            ' AlarmType 1 plays the camera's MusicFile, and other types make no sound.
            If CamInfo(iCam).Alarm = True Then
                If CamInfo(iCam).AlarmType = 0 Then
                    If SysInfo.ActiveCam = iCam Then SearchObj.Beep()
                ElseIf CamInfo(iCam).AlarmType = 1 Then
                    If SysInfo.ActiveCam = iCam Then PlayMusicFile(CamInfo(iCam).MusicFile, 0)
                End If
            End If
            ' IsSendMail acts as a per-camera guard: it is set after one snapshot and cleared by
            ' the camera's param1=3 event. Until then, later motion events do not overwrite the
            ' file. For example, three motion events in a row with SendMail on produce one
            ' snapshot.
            If CamInfo(iCam).SendMail And CamInfo(iCam).IsSendMail = False Then
                Cam(iCam).SnapshotMotion(My.Application.Info.DirectoryPath & "\Temp.jpg")
                CamInfo(iCam).IsSendMail = True
            End If
        End If
        ' Led 顯示移動偵測文字
        CamInfo(iCam).IsShowMotionText = True
        ' Each motion event refreshes MotionTextTime with the current time, so the stored value is
        ' always the time of the latest event.
        CamInfo(iCam).MotionTextTime = VB.Now
        PutStatusText(CamInfo(iCam).Index, "Motion", "On")
        ' Manual or scheduled recording with recycling off is stopped when
        ' CheckOneCameraRecordSpace returns False. The stop mode is 1 for a scheduled recording
        ' and 0 otherwise. With recycling on, this check is skipped.
        If CamInfo(iCam).IsRecord Or CamInfo(iCam).IsScheduleRecord Then
            If CamInfo(iCam).EnableRecycle = False Then
                If CheckOneCameraRecordSpace(iCam) = False Then
                    If CamInfo(iCam).IsScheduleRecord = True Then
                        CamStopRecord(iCam, 1, 0, 0)
                    Else
                        CamStopRecord(iCam, 0, 0, 0)
                    End If
                End If
            End If
        End If
        ' When the quota is used up and recycling is on, DoRecycle runs first so that the
        ' folder-space check just below measures the folder again. DoRecycle's return value is
        ' ignored, and the re-check decides.
        If CamInfo(iCam).MotionRecording = True Then
            If CheckOneCameraFolderSpace(iCam) = 0 Then
                If CamInfo(iCam).EnableRecycle = True Then DoRecycle(iCam)
            End If
            ' And does not short-circuit, so both checks run and each may create its folder.
            ' Motion recording continues only when both the 500 MB motion folder and the camera's
            ' RecycleSize quota have room. If either check returns 0, a running motion recording
            ' is stopped.
            If CheckOneCameraMotionRecordSpace(iCam) > 0 And CheckOneCameraFolderSpace(iCam) > 0 Then
                ' 重新開檔
                Select Case iCam
                    Case 0
                        tmrMD0.Enabled = False
                        tmrMD0.Enabled = True
                    Case 1
                        tmrMD1.Enabled = False
                        tmrMD1.Enabled = True
                    Case 2
                        tmrMD2.Enabled = False
                        tmrMD2.Enabled = True
                    Case 3
                        tmrMD3.Enabled = False
                        tmrMD3.Enabled = True
                    Case 4
                        tmrMD4.Enabled = False
                        tmrMD4.Enabled = True
                    Case 5
                        tmrMD5.Enabled = False
                        tmrMD5.Enabled = True
                    Case 6
                        tmrMD6.Enabled = False
                        tmrMD6.Enabled = True
                    Case 7
                        tmrMD7.Enabled = False
                        tmrMD7.Enabled = True
                    Case 8
                        tmrMD8.Enabled = False
                        tmrMD8.Enabled = True
                    Case 9
                        tmrMD9.Enabled = False
                        tmrMD9.Enabled = True
                    Case 10
                        tmrMD10.Enabled = False
                        tmrMD10.Enabled = True
                    Case 11
                        tmrMD11.Enabled = False
                        tmrMD11.Enabled = True
                    Case 12
                        tmrMD12.Enabled = False
                        tmrMD12.Enabled = True
                    Case 13
                        tmrMD13.Enabled = False
                        tmrMD13.Enabled = True
                    Case 14
                        tmrMD14.Enabled = False
                        tmrMD14.Enabled = True
                    Case 15
                        tmrMD15.Enabled = False
                        tmrMD15.Enabled = True
                End Select
                ' Mode 2 is the motion-recording mode used by both this start and the stop below.
                ' This call runs on every qualifying event, including when motion recording is
                ' already on.
                CamStartRecord(iCam, 2, 0, 0)
            Else
                ' Only a running motion recording is stopped, and its timer is turned off so that
                ' no Tick follows the stop.
                If CamInfo(iCam).IsMotionRecord Then
                    CamStopRecord(iCam, 2, 0, 0)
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
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns how many bytes camera iCam's folder may still grow before reaching
    ''' SysInfo.RecycleSize megabytes, or 0 when the folder is at or over that size. An unassigned
    ''' camera returns the Double default of 0, which callers read as no space. The root and camera
    ''' folders are created if missing, so calling this changes the file system.
    ''' </summary>
    Private Function CheckOneCameraFolderSpace(ByVal iCam As Integer) As Double
        Dim objFSO As New Scripting.FileSystemObject
        Dim sRoot As String
        Dim oFolder As Scripting.Folder
        Dim sPath As String
        Dim sCamFolder As String
        Dim iFolderSize As Double
        Dim iRecordFolderSize As Double
        Dim iHasSpace As Double

        If CamInfo(iCam).IsAssign = False Then Exit Function
        ' 取得主要資料夾名稱
        sRoot = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
        ' The last character of RecordPath decides whether a backslash is appended, so sRoot
        ' always ends in one. RecordPath must not be empty, because Substring(-1) throws. sPath
        ' then drops the trailing backslash again.
        If sRoot <> "\" Then
            sRoot = SysInfo.RecordPath & "\"
        Else
            sRoot = SysInfo.RecordPath
        End If
        sPath = Mid(sRoot, 1, sRoot.Length - 1)
        If My.Computer.FileSystem.DirectoryExists(sPath) = False Then My.Computer.FileSystem.CreateDirectory(sPath)


        ' Each camera's folder name joins RemoteHost and RemotePort; for example, host cam and
        ' port 8080 give cam_8080 under the root. Two slots with the same host and port share one
        ' folder and one quota.
        sCamFolder = sPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString()
        If My.Computer.FileSystem.DirectoryExists(sCamFolder) = False Then
            My.Computer.FileSystem.CreateDirectory(sCamFolder)
        End If
        oFolder = objFSO.GetFolder(sCamFolder)
        ' FileSystemObject's Folder.Size includes the files in subfolders, so the
        ' MotionRecordingFile folder counts against this quota.
        iFolderSize = oFolder.Size
        ' For example, RecycleSize 100 gives 104,857,600 bytes. An 80 MB folder of 83,886,080
        ' bytes leaves 20,971,520 bytes, while a 110 MB folder returns 0, never a negative value.
        iRecordFolderSize = SysInfo.RecycleSize * 1048576.0
        If iFolderSize >= iRecordFolderSize Then
            iHasSpace = 0
        Else
            iHasSpace = iRecordFolderSize - iFolderSize
        End If
        CheckOneCameraFolderSpace = iHasSpace
        oFolder = Nothing

    End Function
    ''' <summary>
    ''' Uses the same folder handling as CheckOneCameraFolderSpace but measures the
    ''' MotionRecordingFile subfolder against a fixed 500 MB cap. It returns the remaining bytes, or
    ''' 0 when the folder is full or the camera is unassigned.
    ''' </summary>
    Private Function CheckOneCameraMotionRecordSpace(ByVal iCam As Integer) As Double
        Dim objFSO As New Scripting.FileSystemObject
        Dim sRoot As String
        Dim oFolder As Scripting.Folder
        Dim sPath As String
        Dim sCamFolder As String
        Dim iFolderSize As Double
        Dim iMotionFolderSize As Double
        Dim iHasSpace As Double

        If CamInfo(iCam).IsAssign = False Then Exit Function
        ' 取得主要資料夾名稱
        sRoot = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
        If sRoot <> "\" Then
            sRoot = SysInfo.RecordPath & "\"
        Else
            sRoot = SysInfo.RecordPath
        End If
        sPath = Mid(sRoot, 1, sRoot.Length - 1)
        If My.Computer.FileSystem.DirectoryExists(sPath) = False Then My.Computer.FileSystem.CreateDirectory(sPath)


        sCamFolder = sPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString() & "\MotionRecordingFile"
        If My.Computer.FileSystem.DirectoryExists(sCamFolder) = False Then
            My.Computer.FileSystem.CreateDirectory(sCamFolder)
        End If
        oFolder = objFSO.GetFolder(sCamFolder)

        iFolderSize = oFolder.Size
        ' 500 * 1024 * 1024 = 524,288,000, which is computed as an Integer and fits below its
        ' limit. For example, a 500,000,000-byte folder leaves 24,288,000 bytes.
        iMotionFolderSize = 500 * 1024 * 1024
        If iFolderSize >= iMotionFolderSize Then
            iHasSpace = 0
        Else
            iHasSpace = iMotionFolderSize - iFolderSize
        End If
        CheckOneCameraMotionRecordSpace = iHasSpace
        oFolder = Nothing

    End Function
    ''' <summary>
    ''' Checks whether the record drive can hold the unused part of every camera's quota. For the
    ''' first iTotalCam entries of m_iCamNo, it adds up iFolderSize megabytes minus each camera
    ''' folder's current size, and returns True only if that sum is below the drive's free space
    ''' less 500 MB.
    ''' </summary>
    Private Function CheckTotalRecordSpace(ByVal iTotalCam As Integer, ByVal iFolderSize As Integer) As Boolean
        Dim bRet As Boolean
        Dim objFSO As New Scripting.FileSystemObject
        Dim iCam As Integer
        Dim diDrive As System.IO.DriveInfo
        Dim sRoot, sPath, sFolder As String
        Dim oFolder As Scripting.Folder
        Dim iTotalSpace, iFolderOccupied As Double
        Dim iHasSpace, iTotalHasSpace As Double
        Dim iDiskSpace As Double

        iTotalHasSpace = 0
        ' Cameras are looked up through m_iCamNo, so iTotalCam must not exceed its length and each
        ' entry must be a valid Cam slot. A missing folder counts as a whole unused quota, and a
        ' folder at or over its quota adds nothing instead of reducing the sum.
        For iCam = 0 To iTotalCam - 1
            ' 計算所有攝影機的目錄使用空間
            sRoot = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
            If sRoot <> "\" Then
                sRoot = SysInfo.RecordPath & "\"
            Else
                sRoot = SysInfo.RecordPath
            End If
            sPath = Mid(sRoot, 1, sRoot.Length - 1)
            sFolder = sPath & "\" & Cam(m_iCamNo(iCam)).RemoteHost & "_" & Cam(m_iCamNo(iCam)).RemotePort.ToString()
            If My.Computer.FileSystem.DirectoryExists(sFolder) Then
                oFolder = objFSO.GetFolder(sFolder)
                iFolderOccupied = oFolder.Size
                ' For example, iFolderSize 1024 with a 200 MB folder leaves 824 MB. Four such
                ' cameras sum to 3296 MB, which fits a drive with 5000 MB free, or 4500 MB after
                ' the reserve.
                iHasSpace = (iFolderSize * 1024.0) * 1024.0 - oFolder.Size
            Else
                iHasSpace = iFolderSize * 1024.0 * 1024.0
            End If
            If iHasSpace > 0 Then iTotalHasSpace = iTotalHasSpace + iHasSpace

        Next
        Dim iDriveSpace As Double

        ' GetDriveInfo takes the drive from RecordPath, so the free space is that of the volume
        ' holding the record root.
        diDrive = My.Computer.FileSystem.GetDriveInfo(SysInfo.RecordPath)

        ' 500 MB is held back as a reserve. With less than that free, the value is negative and
        ' the result is False, because the sum is never below 0.
        iDriveSpace = diDrive.AvailableFreeSpace - 500.0 * 1024 * 1024

        ' The comparison is strict, so a sum exactly equal to the usable space returns False. With
        ' iTotalCam 0 the sum is 0, and any usable space above 0 returns True.
        If iTotalHasSpace < iDriveSpace Then
            objFSO = Nothing
            CheckTotalRecordSpace = True
        Else
            objFSO = Nothing
            CheckTotalRecordSpace = False
        End If


    End Function

End Class
End Namespace
