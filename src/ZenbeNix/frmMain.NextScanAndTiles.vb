' Drives the main form's camera navigation, scan rotation, tile selection and per-camera event
' handling. All of it works through shared state: SysInfo holds the active and last active camera,
' view mode, camera count and scan position, and CamInfo holds per-camera flags and list rows.
' CamInfo(cam).Index turns a camera number into its row in lvAllCameraStatus, and
' m_iCamNo(position) turns a position back into a camera number. The next button and the scan
' timer step through positions and map them back with m_iCamNo; tile clicks set the camera
' directly. Camera events from the ActiveX controls update recording flags, mail state and link
' status rows.
Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

#End Region

#Region " BUTTON =========================================================="

    ''' <summary>
    ''' Moves the active camera forward by one step of the current layout, and does nothing while
    ''' setting or lock mode is on. View mode 0 steps one camera at a time, mode 1 steps by pages of
    ''' four positions (0, 4, 8, 12) and mode 2 by pages of nine (0, 9). For example, in mode 1 with
    ''' 10 cameras and the active camera at position 6, the result is position 8; with 6 cameras it
    ''' wraps to 0.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim i As Integer
        ' Both flags are tested with the non-short-circuit And, so both are always read.
        If SysInfo.SettingMode = False And SysInfo.LockMode = False Then
            Select Case SysInfo.ViewMode
                Case 0
                    ' A single camera has nothing to step to, so the active camera stays as it is.
                    If SysInfo.CamCount > 1 Then
                        ' The previous camera is saved before ActiveCam changes so that the
                        ' comparison at the end of the method can tell whether the step moved
                        ' anything.
                        SysInfo.LastActiveCam = SysInfo.ActiveCam
                        i = CamInfo(SysInfo.ActiveCam).Index
                        i = i + 1
                        ' Wraps past the last position; with 3 cameras, position 2 becomes 3,
                        ' which is greater than 2, so it goes back to 0.
                        If i > SysInfo.CamCount - 1 Then i = 0
                        SysInfo.ActiveCam = m_iCamNo(i)
                        ' The current mode is re-applied, so the layout is redrawn with the new
                        ' ActiveCam.
                        ChangeViewMode(SysInfo.ViewMode)
                    End If
                Case 1
                    ' A second page of four exists only when there are at least five cameras.
                    If SysInfo.CamCount > 4 Then
                        SysInfo.LastActiveCam = SysInfo.ActiveCam
                        i = CamInfo(SysInfo.ActiveCam).Index
                        ' The cases are tested in order, so Is < 8 only catches positions 4 to 7,
                        ' and so on. A position of 16 or more matches no case and i keeps the
                        ' current position.
                        Select Case i
                            Case Is < 4
                                i = 4
                            Case Is < 8
                                ' With fewer than 9 cameras there is no third page, so the second
                                ' page wraps back to the first.
                                If SysInfo.CamCount < 9 Then
                                    i = 0
                                Else
                                    i = 8
                                End If
                            Case Is < 12
                                If SysInfo.CamCount < 13 Then
                                    i = 0
                                Else
                                    i = 12
                                End If
                            ' The fourth page is the last one in this layout and always wraps to
                            ' position 0.
                            Case Is < 16
                                i = 0
                        End Select
                        SysInfo.ActiveCam = m_iCamNo(i)
                        ChangeViewMode(SysInfo.ViewMode)
                    End If
                Case 2
                    ' A second page of nine needs at least ten cameras.
                    If SysInfo.CamCount > 9 Then
                        SysInfo.LastActiveCam = SysInfo.ActiveCam
                        i = CamInfo(SysInfo.ActiveCam).Index
                        ' Positions 0 to 8 form the first page and 9 to 15 the second; from the
                        ' second page it wraps to 0.
                        Select Case i
                            Case Is < 9
                                i = 9
                            Case Is < 16
                                i = 0
                        End Select
                        SysInfo.ActiveCam = m_iCamNo(i)
                        ChangeViewMode(SysInfo.ViewMode)
                    End If
            End Select
            ' Moves the list selection to the new camera's row, but only when the active camera
            ' differs from the saved previous one.
            If SysInfo.ActiveCam <> SysInfo.LastActiveCam Then lvAllCameraStatus.Items(CamInfo(SysInfo.ActiveCam).Index).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' In setting or lock mode the button always shows e_40, whatever the mouse does. Otherwise
    ''' press shows d_40, hover shows c_40, and both leave and release return to a_40.
    ''' </summary>
    Private Sub cmdNext_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdNext.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdNext.Image = My.Resources.e_40
        Else
            cmdNext.Image = My.Resources.d_40
        End If
    End Sub

    Private Sub cmdNext_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdNext.Image = My.Resources.e_40
        Else
            cmdNext.Image = My.Resources.c_40
        End If
    End Sub

    Private Sub cmdNext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdNext.Image = My.Resources.e_40
        Else
            cmdNext.Image = My.Resources.a_40
        End If
    End Sub

    Private Sub cmdNext_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdNext.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdNext.Image = My.Resources.e_40
        Else
            cmdNext.Image = My.Resources.a_40
        End If
    End Sub

    ''' <summary>
    ''' Saves the admin account and writes the profile. A password without an ID is rejected. Two
    ''' empty fields are accepted, which clears both stored values.
    ''' </summary>
    Private Sub btnApplyAccound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyAccound.Click
        ' Only a non-empty password with an empty ID is refused; an ID with no password passes.
        If txtAdminPWD.Text <> "" And txtAdminID.Text = "" Then
            MsgBox("Invalid Admin ID.", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        SysInfo.AdminID = txtAdminID.Text
        SysInfo.AdminPWD = txtAdminPWD.Text
        ' The new credentials are persisted only after both have been copied into SysInfo.
        WriteULViewProfile()
    End Sub

    ''' <summary>
    ''' Applies the scan delay, given in seconds, to the scan timer in milliseconds; for example, 5
    ''' gives an interval of 5000.
    ''' </summary>
    Private Sub btnApplyOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyOther.Click
        SysInfo.ScanDelay = nudScanDelay.Value
        ' Timer.Interval must be greater than zero, so a ScanDelay of 0 cannot be applied here.
        tmrScan.Interval = SysInfo.ScanDelay * 1000
        ' Writes the profile after the timer already uses the new delay.
        WriteULViewProfile()
    End Sub

#End Region

#Region " TIMER =========================================================="

    ''' <summary>
    ''' Each tick advances the scan position and shows that camera alone, either in the full-screen
    ''' form or in this form. ActiveCam follows the scan, so the other handlers see the scanned
    ''' camera as active.
    ''' </summary>
    Private Sub tmrScan_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrScan.Tick
        SysInfo.ScanIndex = SysInfo.ScanIndex + 1
        ' Using >= also resets a position left past a reduced camera count. With 4 cameras,
        ' position 3 becomes 4, which is at least 4, so it resets to 0. With 0 cameras the
        ' position is always 0.
        If SysInfo.ScanIndex >= SysInfo.CamCount Then SysInfo.ScanIndex = 0
        SysInfo.ActiveCam = m_iCamNo(SysInfo.ScanIndex)
        If SysInfo.FullScreenMode = True Then
            ' In full-screen mode only the full-screen form is updated, and the list selection is
            ' left unchanged.
            frmFullScreen.ViewMode0(m_iCamNo(SysInfo.ScanIndex))
        Else
            ViewMode0(m_iCamNo(SysInfo.ScanIndex))
            ' ScanIndex is already a list position, so it selects the row directly without going
            ' through CamInfo().Index.
            lvAllCameraStatus.Items(SysInfo.ScanIndex).Selected = True
        End If
    End Sub

#End Region

#Region " CAMERA CLICK EVENT =============================================="

    ''' <summary>
    ''' Each tile click handler follows this same pattern for its own fixed camera number. A click
    ''' on a tile with no assigned camera is ignored. LastActiveCam is overwritten only when the
    ''' clicked camera differs, so clicking the active tile again keeps the earlier previous camera.
    ''' </summary>
    Private Sub vpCam0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam0.Click
        If CamInfo(0).IsAssign Then
            If SysInfo.ActiveCam <> 0 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 0
            ' Source 0 asks for the list selection to follow the new active camera.
            HnadleActiveCamChange(0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Same as the camera 0 tile, for camera 1.
    ''' </summary>
    Private Sub vpCam1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam1.Click
        If CamInfo(1).IsAssign Then
            If SysInfo.ActiveCam <> 1 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 1
            HnadleActiveCamChange(1, 0)
        End If
    End Sub

    Private Sub vpCam2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam2.Click
        If CamInfo(2).IsAssign Then
            If SysInfo.ActiveCam <> 2 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 2
            HnadleActiveCamChange(2, 0)
        End If
    End Sub

    Private Sub vpCam3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam3.Click
        If CamInfo(3).IsAssign Then
            If SysInfo.ActiveCam <> 3 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 3
            HnadleActiveCamChange(3, 0)
        End If
    End Sub

    Private Sub vpCam4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam4.Click
        If CamInfo(4).IsAssign Then
            If SysInfo.ActiveCam <> 4 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 4
            HnadleActiveCamChange(4, 0)
        End If
    End Sub

    Private Sub vpCam5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam5.Click
        If CamInfo(5).IsAssign Then
            If SysInfo.ActiveCam <> 5 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 5
            HnadleActiveCamChange(5, 0)
        End If
    End Sub

    Private Sub vpCam6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam6.Click
        If CamInfo(6).IsAssign Then
            If SysInfo.ActiveCam <> 6 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 6
            HnadleActiveCamChange(6, 0)
        End If
    End Sub

    Private Sub vpCam7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam7.Click
        If CamInfo(7).IsAssign Then
            If SysInfo.ActiveCam <> 7 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 7
            HnadleActiveCamChange(7, 0)
        End If
    End Sub

    Private Sub vpCam8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam8.Click
        If CamInfo(8).IsAssign Then
            If SysInfo.ActiveCam <> 8 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 8
            HnadleActiveCamChange(8, 0)
        End If
    End Sub

    Private Sub vpCam9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam9.Click
        If CamInfo(9).IsAssign Then
            If SysInfo.ActiveCam <> 9 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 9
            HnadleActiveCamChange(9, 0)
        End If
    End Sub

    Private Sub vpCam10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam10.Click
        If CamInfo(10).IsAssign Then
            If SysInfo.ActiveCam <> 10 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 10
            HnadleActiveCamChange(10, 0)
        End If
    End Sub

    Private Sub vpCam11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam11.Click
        If CamInfo(11).IsAssign Then
            If SysInfo.ActiveCam <> 11 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 11
            HnadleActiveCamChange(11, 0)
        End If
    End Sub

    Private Sub vpCam12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam12.Click
        If CamInfo(12).IsAssign Then
            If SysInfo.ActiveCam <> 12 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 12
            HnadleActiveCamChange(12, 0)
        End If
    End Sub

    Private Sub vpCam13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam13.Click
        If CamInfo(13).IsAssign Then
            If SysInfo.ActiveCam <> 13 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 13
            HnadleActiveCamChange(13, 0)
        End If
    End Sub

    Private Sub vpCam14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam14.Click
        If CamInfo(14).IsAssign Then
            If SysInfo.ActiveCam <> 14 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 14
            HnadleActiveCamChange(14, 0)
        End If
    End Sub

    ''' <summary>
    ''' Same as the camera 0 tile, for camera 15.
    ''' </summary>
    Private Sub vpCam15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam15.Click
        If CamInfo(15).IsAssign Then
            If SysInfo.ActiveCam <> 15 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 15
            HnadleActiveCamChange(15, 0)
        End If
    End Sub

    ''' <summary>
    ''' Reacts to an active camera change according to where it came from. Source 0 selects the list
    ''' row of SysInfo.ActiveCam and ignores iCam. Source 1 puts the active border on iCam. Any
    ''' other source does nothing.
    ''' </summary>
    Private Sub HnadleActiveCamChange(ByVal iCam As Integer, ByVal iSource As Integer)
        Select Case iSource
            Case 0
                ' The camera count guard avoids indexing an empty list.
                If SysInfo.CamCount > 0 Then lvAllCameraStatus.Items(CamInfo(SysInfo.ActiveCam).Index).Selected = True
            Case 1
                PutActiveBorder(iCam)
        End Select
    End Sub

    ''' <summary>
    ''' Runs on a timer to keep the list selection on the active camera's row. If that row no longer
    ''' exists, for example because the list has fewer rows than the camera's position, it selects
    ''' the first row and makes its camera active. Any runtime error jumps to L0, so that tick is
    ''' skipped silently and the next tick tries again.
    ''' </summary>
    Private Sub tmrList_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrList.Tick
        On Error GoTo L0
        If lvAllCameraStatus.Items.Count > 0 Then
            ' The highest valid row is Count - 1; with 3 rows, a position of 3 fails this test and
            ' falls back to row 0.
            If CamInfo(SysInfo.ActiveCam).Index <= lvAllCameraStatus.Items.Count - 1 Then
                lvAllCameraStatus.Items(CamInfo(SysInfo.ActiveCam).Index).Selected = True
            Else
                lvAllCameraStatus.Items(0).Selected = True
                SysInfo.ActiveCam = m_iCamNo(0)
            End If
        End If
Exit Sub
L0:
    End Sub

#End Region

#Region " CAMERA EVENT ===================================================="

    ''' <summary>
    ''' Handles events from camera 0's ActiveX control; param1 gives the kind of event and param2
    ''' the detail. Kind 1 covers recording: 1 means the disk is full, and 2 and 3 switch files
    ''' through HandleChangeFile with flag 0 or 1. Kind 2 emails temp.jpg, kind 3 clears the
    ''' mail-in-progress flag, and kind 4 reports link state.
    ''' </summary>
    Private Sub Cam0_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam0.CameraEvent
        ' Once m_bClose is set, events are ignored so that nothing touches the form's state during
        ' shutdown.
        If m_bClose Then Exit Sub
        ' The blocks are separate Ifs, but param1 holds one value, so at most one of them runs per
        ' event.
        If e.param1 = 1 Then
            If e.param2 = 1 Then    'Disk Full
                ' Status text is written by list row, so the camera number goes through
                ' CamInfo().Index.
                PutStatusText(CamInfo(0).Index, "Record", "DiskFull")
                ' Both manual and scheduled recording flags are cleared, because a full disk ends
                ' either kind.
                CamInfo(0).IsRecord = False
                CamInfo(0).IsScheduleRecord = False
                ' The record button shows the state of the active camera only, so its image is
                ' reset only when this camera is the active one.
                If SysInfo.ActiveCam = 0 Then cmdRecord.Image = My.Resources._002_a
            ElseIf e.param2 = 2 Then
                HandleChangeFile(0, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(0, 1)
            End If
        End If
        If e.param1 = 2 Then
            Dim lret As Integer
            ' The attachment path is built from the application folder, and all mail settings come
            ' from SysInfo.
            lret = Cam(0).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        If e.param1 = 3 Then
            ' For camera 0, a param2 of 1 makes the UI thread pause 100 ms before the flag is
            ' cleared; the handlers of the other cameras clear it at once.
            If e.param2 = 1 Then Sleep(100)
            CamInfo(0).IsSendMail = False
        End If
        ' param2 values 0, 1 and 2 map to the link texts On, Conn and Unau; other values leave the
        ' row unchanged.
        If e.param1 = 4 Then
            If e.param2 = 0 Then
                PutStatusText(CamInfo(0).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(0).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(0).Index, "Link", "Unau")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same event mapping as camera 0, applied to camera 1's flags, row and control, with the mail
    ''' flag cleared at once.
    ''' </summary>
    Private Sub Cam1_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam1.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then    'Disk Full
                PutStatusText(CamInfo(1).Index, "Record", "DiskFull")
                CamInfo(1).IsRecord = False
                CamInfo(1).IsScheduleRecord = False
                If SysInfo.ActiveCam = 1 Then cmdRecord.Image = My.Resources._002_a
            ElseIf e.param2 = 2 Then
                HandleChangeFile(1, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(1, 1)
            End If
        End If
        If e.param1 = 2 Then
            Dim lret As Integer
            lret = Cam(1).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        If e.param1 = 3 Then
            CamInfo(1).IsSendMail = False
        End If
        If e.param1 = 4 Then
            If e.param2 = 0 Then
                PutStatusText(CamInfo(1).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(1).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(1).Index, "Link", "Unau")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same event mapping as camera 0, for camera 2.
    ''' </summary>
    Private Sub Cam2_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam2.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then    'Disk Full
                PutStatusText(CamInfo(2).Index, "Record", "DiskFull")
                CamInfo(2).IsRecord = False
                CamInfo(2).IsScheduleRecord = False
                If SysInfo.ActiveCam = 2 Then cmdRecord.Image = My.Resources._002_a
            ElseIf e.param2 = 2 Then
                HandleChangeFile(2, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(2, 1)
            End If
        End If
        If e.param1 = 2 Then
            Dim lret As Integer
            lret = Cam(2).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        If e.param1 = 3 Then
            CamInfo(2).IsSendMail = False
        End If
        If e.param1 = 4 Then
            If e.param2 = 0 Then
                PutStatusText(CamInfo(2).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(2).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(2).Index, "Link", "Unau")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same event mapping as camera 0, for camera 3.
    ''' </summary>
    Private Sub Cam3_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam3.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then    'Disk Full
                PutStatusText(CamInfo(3).Index, "Record", "DiskFull")
                CamInfo(3).IsRecord = False
                CamInfo(3).IsScheduleRecord = False
                If SysInfo.ActiveCam = 3 Then cmdRecord.Image = My.Resources._002_a
            ElseIf e.param2 = 2 Then
                HandleChangeFile(3, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(3, 1)
            End If
        End If
        If e.param1 = 2 Then
            Dim lret As Integer
            lret = Cam(3).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        If e.param1 = 3 Then
            CamInfo(3).IsSendMail = False
        End If
        If e.param1 = 4 Then
            If e.param2 = 0 Then
                PutStatusText(CamInfo(3).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(3).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(3).Index, "Link", "Unau")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same event mapping as camera 0, for camera 4.
    ''' </summary>
    Private Sub Cam4_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam4.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then    'Disk Full
                PutStatusText(CamInfo(4).Index, "Record", "DiskFull")
                CamInfo(4).IsRecord = False
                CamInfo(4).IsScheduleRecord = False
                If SysInfo.ActiveCam = 4 Then cmdRecord.Image = My.Resources._002_a
            ElseIf e.param2 = 2 Then
                HandleChangeFile(4, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(4, 1)
            End If
        End If
        If e.param1 = 2 Then
            Dim lret As Integer
            lret = Cam(4).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        If e.param1 = 3 Then
            CamInfo(4).IsSendMail = False
        End If
        If e.param1 = 4 Then
            If e.param2 = 0 Then
                PutStatusText(CamInfo(4).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(4).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(4).Index, "Link", "Unau")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same event mapping as camera 0, for camera 5.
    ''' </summary>
    Private Sub Cam5_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam5.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then    'Disk Full
                PutStatusText(CamInfo(5).Index, "Record", "DiskFull")
                CamInfo(5).IsRecord = False
                CamInfo(5).IsScheduleRecord = False
                If SysInfo.ActiveCam = 5 Then cmdRecord.Image = My.Resources._002_a
            ElseIf e.param2 = 2 Then
                HandleChangeFile(5, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(5, 1)
            End If
        End If
        If e.param1 = 2 Then
            Dim lret As Integer
            lret = Cam(5).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        If e.param1 = 3 Then
            CamInfo(5).IsSendMail = False
        End If
        If e.param1 = 4 Then
            If e.param2 = 0 Then
                PutStatusText(CamInfo(5).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(5).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(5).Index, "Link", "Unau")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same event mapping as camera 0, for camera 6.
    ''' </summary>
    Private Sub Cam6_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam6.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then    'Disk Full
                PutStatusText(CamInfo(6).Index, "Record", "DiskFull")
                CamInfo(6).IsRecord = False
                CamInfo(6).IsScheduleRecord = False
                If SysInfo.ActiveCam = 6 Then cmdRecord.Image = My.Resources._002_a
            ElseIf e.param2 = 2 Then
                HandleChangeFile(6, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(6, 1)
            End If
        End If
        If e.param1 = 2 Then
            Dim lret As Integer
            lret = Cam(6).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        If e.param1 = 3 Then
            CamInfo(6).IsSendMail = False
        End If
        If e.param1 = 4 Then
            If e.param2 = 0 Then
                PutStatusText(CamInfo(6).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(6).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(6).Index, "Link", "Unau")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same event mapping as camera 0, for camera 7.
    ''' </summary>
    Private Sub Cam7_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam7.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then    'Disk Full
                PutStatusText(CamInfo(7).Index, "Record", "DiskFull")
                CamInfo(7).IsRecord = False
                CamInfo(7).IsScheduleRecord = False
                If SysInfo.ActiveCam = 7 Then cmdRecord.Image = My.Resources._002_a
            ElseIf e.param2 = 2 Then
                HandleChangeFile(7, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(7, 1)
            End If
        End If
        If e.param1 = 2 Then
            Dim lret As Integer
            lret = Cam(7).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        If e.param1 = 3 Then
            CamInfo(7).IsSendMail = False
        End If
        If e.param1 = 4 Then
            If e.param2 = 0 Then
                PutStatusText(CamInfo(7).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(7).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(7).Index, "Link", "Unau")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same event mapping as camera 0, for camera 8. The record button image is reset only when
    ''' camera 8 is the active one.
    ''' </summary>
    Private Sub Cam8_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam8.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then    'Disk Full
                PutStatusText(CamInfo(8).Index, "Record", "DiskFull")
                CamInfo(8).IsRecord = False
                CamInfo(8).IsScheduleRecord = False
                If SysInfo.ActiveCam = 8 Then cmdRecord.Image = My.Resources._002_a
            ElseIf e.param2 = 2 Then
                HandleChangeFile(8, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(8, 1)
            End If
        End If
        If e.param1 = 2 Then
            Dim lret As Integer
            lret = Cam(8).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        If e.param1 = 3 Then
            CamInfo(8).IsSendMail = False
        End If
        If e.param1 = 4 Then
            If e.param2 = 0 Then
                PutStatusText(CamInfo(8).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(8).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(8).Index, "Link", "Unau")
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
