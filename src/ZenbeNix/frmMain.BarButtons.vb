' Handles the main form's bar buttons, which switch the camera grid layout, open full screen, scan
' cameras, take snapshots, toggle recording and listening, and also refreshes a clock label. The
' non-empty button handlers first read SysInfo.SettingMode and SysInfo.LockMode. When either is
' set, a click returns without acting and the mouse handlers show a blocked image instead of the
' usual one. Click handlers change shared state in SysInfo and CamInfo, start or stop tmrScan, and
' call into Cam objects and this form's methods such as ChangeViewMode, ViewMode0, CamStartRecord
' and PutStatusText. Mouse handlers only swap button images, choosing among resource variants by
' press, hover and leave, and for the record and audio buttons also by the active camera's state.
Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Control Events"
#Region "Main Bar Buttons"
    ''' <summary>
    ''' Picks the lock button image after release in a fixed priority: setting mode wins over lock
    ''' mode, and both win over the bypass flag. When m_bBypassButton is set, it is cleared and the
    ''' image is left as it is, so exactly one release is skipped. Because both mode tests exit
    ''' before the flag is read, a pending bypass stays set until a release happens outside both
    ''' modes. In all other cases c_7 is shown.
    ''' </summary>
    Private Sub cmdLock_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLock.MouseUp
        'Test for settingmode then lockmode then byPass mode
        If SysInfo.SettingMode = True Then
            cmdLock.Image = My.Resources.e_7
            Exit Sub
        End If
        If SysInfo.LockMode = True Then
            cmdLock.Image = My.Resources.d_7
            Exit Sub
        End If
        If m_bBypassButton = True Then
            m_bBypassButton = False
            Exit Sub
        End If
        cmdLock.Image = My.Resources.c_7
    End Sub
    ''' <summary>
    ''' Switches the grid to ViewMode 1. When the current mode is 4, the value cmdScan_Click stores,
    ''' the first camera in m_iCamNo becomes both ActiveCam and LastActiveCam before the layout
    ''' changes. AudioTalk is called only when that camera's IsTalk is true, so a camera that is not
    ''' talking is left alone.
    ''' </summary>
    Private Sub cmdViewMode4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode4.Click
        ' Or evaluates both flags, and either one being set blocks the whole change, including the
        ' scan stop below.
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then Exit Sub
        'Start View Mode
        If SysInfo.ViewMode = 4 Then
            'Stop all camera in audio talk mode
            SysInfo.ActiveCam = CInt(m_iCamNo(0))
            ' Example: if m_iCamNo(0) holds 3, camera 3 becomes active and is the one whose IsTalk
            ' flag is tested next; other cameras in the scan are not checked here.
            SysInfo.LastActiveCam = CInt(m_iCamNo(0))
            'Stop talk
            If CamInfo(SysInfo.ActiveCam).IsTalk Then Cam(SysInfo.ActiveCam).AudioTalk()
        End If
        'Change view mode
        SysInfo.ViewMode = 1

        'Reset variable for scanning
        tmrScan.Enabled = False
        ' tmrScan is disabled before the layout changes, so a scan started by cmdScan_Click raises
        ' no more Tick events once a fixed layout is chosen. ChangeViewMode receives the value
        ' just stored in SysInfo.ViewMode, so the two agree while it runs.
        ChangeViewMode(SysInfo.ViewMode)
    End Sub
    Private Sub cmdViewMode4_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode4.EnabledChanged
    End Sub
    ''' <summary>
    ''' The mouse handlers of this button form one image cycle: MouseDown shows d_18, MouseHover
    ''' c_18, and MouseLeave and MouseUp return to a_18. In setting or lock mode each of them shows
    ''' e_18 instead, so the button keeps one look while its click is ignored.
    ''' </summary>
    Private Sub cmdViewMode4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode4.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode4.Image = My.Resources.e_18
        Else
            cmdViewMode4.Image = My.Resources.d_18
        End If
    End Sub
    Private Sub cmdViewMode4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode4.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode4.Image = My.Resources.e_18
        Else
            cmdViewMode4.Image = My.Resources.c_18
        End If
    End Sub
    Private Sub cmdViewMode4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode4.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode4.Image = My.Resources.e_18
        Else
            cmdViewMode4.Image = My.Resources.a_18
        End If
    End Sub
    Private Sub cmdViewMode4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode4.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode4.Image = My.Resources.e_18
        Else
            cmdViewMode4.Image = My.Resources.a_18
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as cmdViewMode4_Click, leaving any scan and stopping talk on m_iCamNo(0), but
    ''' it stores ViewMode 2.
    ''' </summary>
    Private Sub cmdViewMode9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewMode9.Click
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then Exit Sub
        'Start View Mode
        If SysInfo.ViewMode = 4 Then
            'Stop all camera in audio talk mode
            SysInfo.ActiveCam = CInt(m_iCamNo(0))
            SysInfo.LastActiveCam = CInt(m_iCamNo(0))
            'Stop talk
            If CamInfo(SysInfo.ActiveCam).IsTalk Then Cam(SysInfo.ActiveCam).AudioTalk()
        End If
        'Change view mode
        SysInfo.ViewMode = 2

        'Reset variable for scanning
        tmrScan.Enabled = False
        ChangeViewMode(SysInfo.ViewMode)
        End Sub
    Private Sub cmdViewMode9_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode9.EnabledChanged
    End Sub
    ''' <summary>
    ''' Image cycle as for cmdViewMode4, using the _20 set: d_20 when pressed, c_20 on hover, a_20
    ''' at rest, and e_20 in setting or lock mode.
    ''' </summary>
    Private Sub cmdViewMode9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode9.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode9.Image = My.Resources.e_20
        Else
            cmdViewMode9.Image = My.Resources.d_20
        End If
    End Sub
    Private Sub cmdViewMode9_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode9.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode9.Image = My.Resources.e_20
        Else
            cmdViewMode9.Image = My.Resources.c_20
        End If
    End Sub
    Private Sub cmdViewMode9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode9.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode9.Image = My.Resources.e_20
        Else
            cmdViewMode9.Image = My.Resources.a_20
        End If
    End Sub
    Private Sub cmdViewMode9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode9.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode9.Image = My.Resources.e_20
        Else
            cmdViewMode9.Image = My.Resources.a_20
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as cmdViewMode4_Click, but it stores ViewMode 3.
    ''' </summary>
    Private Sub cmdViewMode16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode16.Click
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then Exit Sub
        'Start View Mode
        If SysInfo.ViewMode = 4 Then
            'Stop all camera in audio talk mode
            SysInfo.ActiveCam = CInt(m_iCamNo(0))
            SysInfo.LastActiveCam = CInt(m_iCamNo(0))
            'Stop talk
            If CamInfo(SysInfo.ActiveCam).IsTalk Then Cam(SysInfo.ActiveCam).AudioTalk()
        End If
        'Change view mode 
        SysInfo.ViewMode = 3

        'Reset variable for scanning
        tmrScan.Enabled = False
        ChangeViewMode(SysInfo.ViewMode)
    End Sub
    Private Sub cmdViewMode16_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode16.EnabledChanged
    End Sub
    ''' <summary>
    ''' Image cycle using the _26 set: d_26 when pressed, c_26 on hover, a_26 at rest, and e_26 in
    ''' setting or lock mode.
    ''' </summary>
    Private Sub cmdViewMode16_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode16.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode16.Image = My.Resources.e_26
        Else
            cmdViewMode16.Image = My.Resources.d_26
        End If
    End Sub
    Private Sub cmdViewMode16_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode16.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode16.Image = My.Resources.e_26
        Else
            cmdViewMode16.Image = My.Resources.c_26
        End If
    End Sub
    Private Sub cmdViewMode16_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode16.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode16.Image = My.Resources.e_26
        Else
            cmdViewMode16.Image = My.Resources.a_26
        End If
    End Sub
    Private Sub cmdViewMode16_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode16.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode16.Image = My.Resources.e_26
        Else
            cmdViewMode16.Image = My.Resources.a_26
        End If
    End Sub
    ''' <summary>
    ''' Hands the current layout to frmFullScreen and hides this form. SysInfo.FullScreenMode is set
    ''' before the other form is touched, so anything it calls already sees the flag.
    ''' SysInfo.ViewMode is passed unchanged, so full screen opens in the layout shown here. Unlike
    ''' the view-mode buttons, this handler does not touch tmrScan, so a running scan keeps running.
    ''' </summary>
    Private Sub cmdViewModeFull_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewModeFull.Click
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then Exit Sub
        'Start view Mode
        SysInfo.FullScreenMode = True
        frmFullScreen.Visible = True 
        frmFullScreen.PutViewHWnd(1)
        frmFullScreen.ChangeViewMode(SysInfo.ViewMode)
        frmFullScreen.Show()
        ' Setting Visible to False hides this form without closing it, so its controls, timers and
        ' state stay in memory.
        Me.Visible = False
    End Sub
    Private Sub cmdViewModeFull_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewModeFull.EnabledChanged
    End Sub
    ''' <summary>
    ''' Image cycle using the _27 set: d_27 when pressed, c_27 on hover, a_27 at rest, and e_27 in
    ''' setting or lock mode.
    ''' </summary>
    Private Sub cmdViewModeFull_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewModeFull.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewModeFull.Image = My.Resources.e_27
        Else
            cmdViewModeFull.Image = My.Resources.d_27
        End If
    End Sub
    Private Sub cmdViewModeFull_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewModeFull.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewModeFull.Image = My.Resources.e_27
        Else
            cmdViewModeFull.Image = My.Resources.c_27
        End If
    End Sub
    Private Sub cmdViewModeFull_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewModeFull.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewModeFull.Image = My.Resources.e_27
        Else
            cmdViewModeFull.Image = My.Resources.a_27
        End If
    End Sub
    Private Sub cmdViewModeFull_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewModeFull.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewModeFull.Image = My.Resources.e_27
        Else
            cmdViewModeFull.Image = My.Resources.a_27
        End If
    End Sub


#End Region
#Region "Action Bar Buttons"
    ''' <summary>
    ''' Starts cycling the grid through cameras one at a time, beginning at position 0 of m_iCamNo.
    ''' </summary>
    Private Sub cmdScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScan.Click
        Dim i As Integer
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then Exit Sub
        ' A CamCount of 0 or 1 shows a message and returns before any camera or view state is
        ' changed.
        If SysInfo.CamCount <= 1 Then
            MsgBox("There should be more than two camera at least.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Exit Sub
        End If
        'Stop all camera in audio talk mode
        For i = 0 To 15
            ' The loop runs over indexes 0 through 15 whatever CamCount is, so Cam must hold at
            ' least sixteen entries. Each one gets StopAudioTalk, not only the assigned cameras.
            Cam(i).StopAudioTalk()
        Next i
        'Start and set the scanning environment
        'Set the view mode as single
        SysInfo.ViewMode = 4
        'Set the camera index
        SysInfo.ScanIndex = 0
        'Set the active cam to the first camera in the scanner
        SysInfo.ActiveCam = m_iCamNo(SysInfo.ScanIndex)
        'View Camera 0, the first camera in the scanner
        ViewMode0(CInt(m_iCamNo(SysInfo.ScanIndex)))
        'Scan all camera
        tmrScan.Enabled = True
        ' ViewMode 4, stored above, is the value the view-mode buttons test, so pressing one of
        ' them later resets ActiveCam to m_iCamNo(0) and stops its talk. Example: when m_iCamNo(0)
        ' holds 2, camera 2 is shown by ViewMode0, outlined here, and made the active camera.
        PutActiveBorder(SysInfo.ActiveCam)

        ' Item 0 must exist in lvAllCameraStatus. The row of scan position 0 is selected, so the
        ' list selection follows the active camera.
        lvAllCameraStatus.Items(SysInfo.ScanIndex).Selected = True
    End Sub
    Private Sub cmdScan_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScan.EnabledChanged
    End Sub
    ''' <summary>
    ''' Image cycle using the _34 set: d_34 when pressed, c_34 on hover, a_34 at rest, and e_34 in
    ''' setting or lock mode.
    ''' </summary>
    Private Sub cmdScan_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdScan.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdScan.Image = My.Resources.e_34
        Else
            cmdScan.Image = My.Resources.d_34
        End If
    End Sub
    Private Sub cmdScan_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScan.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdScan.Image = My.Resources.e_34
        Else
            cmdScan.Image = My.Resources.c_34
        End If
    End Sub
    Private Sub cmdScan_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScan.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdScan.Image = My.Resources.e_34
        Else
            cmdScan.Image = My.Resources.a_34
        End If
    End Sub
    Private Sub cmdScan_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdScan.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdScan.Image = My.Resources.e_34
        Else
            cmdScan.Image = My.Resources.a_34
        End If
    End Sub
    ''' <summary>
    ''' Saves a snapshot of the active camera into a SnapshotFile folder kept per host and port
    ''' under SysInfo.RecordPath. The path is normalised to end in one backslash before the folders
    ''' are built.
    ''' </summary>
    Private Sub cmdSnapshot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSnapshot.Click
        Dim stgPath As String, stgParentPath As String, stgChildPath As String
        Dim stgLast As String
        ' This single guard uses Or, which evaluates every operand. CamInfo(SysInfo.ActiveCam) is
        ' therefore indexed even when CamCount is 0, so ActiveCam must always be a valid index
        ' here.
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount <= 0 Or CamInfo(SysInfo.ActiveCam).IsAssign = False Then Exit Sub
        ' RecordPath must contain at least one character, because Substring(Length - 1) reads its
        ' last character. Example: "D:\Rec" gets a backslash added and becomes "D:\Rec\", while
        ' "D:\Rec\" is kept as it is.
        stgLast = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
        If stgLast <> "\" Then
            stgPath = SysInfo.RecordPath & "\"
        Else
            stgPath = SysInfo.RecordPath
        End If
        ' Mid from position 1 with length Length - 1 drops the single trailing backslash. Both
        ' spellings of the path therefore give the same parent, "D:\Rec".
        stgParentPath = Mid(stgPath, 1, stgPath.Length - 1)
        If My.Computer.FileSystem.DirectoryExists(stgParentPath) Then My.Computer.FileSystem.CreateDirectory(stgParentPath)
       ' The child path has the form parent\RemoteHost_RemotePort\SnapshotFile, so each host and
       ' port pair gets its own folder. With parent "D:\Rec", host "cam1" and port 80, it is
       ' "D:\Rec\cam1_80\SnapshotFile".
       stgChildPath = stgParentPath & "\" & Cam(SysInfo.ActiveCam).RemoteHost & "_" & Cam(SysInfo.ActiveCam).RemotePort.ToString & "\SnapshotFile"

        ' CreateDirectory builds every missing folder along the path, so the host_port level is
        ' created together with SnapshotFile.
        If My.Computer.FileSystem.DirectoryExists(stgChildPath) = False Then My.Computer.FileSystem.CreateDirectory(stgChildPath)
        'Save the file to the server record path
        Cam(SysInfo.ActiveCam).SnapShot(stgChildPath)
    End Sub
    Private Sub cmdSnapshot_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSnapshot.EnabledChanged
    End Sub
    ''' <summary>
    ''' Image cycle using the _001 set: _001_d when pressed, _001_c on hover, _001_a at rest. _001_e
    ''' is shown in setting or lock mode or with no cameras. The image does not reflect IsAssign,
    ''' although the click does test it.
    ''' </summary>
    Private Sub cmdSnapshot_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSnapshot.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdSnapshot.Image = My.Resources._001_e
        Else
            cmdSnapshot.Image = My.Resources._001_d
        End If
    End Sub
    Private Sub cmdSnapshot_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSnapshot.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdSnapshot.Image = My.Resources._001_e
        Else
            cmdSnapshot.Image = My.Resources._001_c
        End If
    End Sub
    Private Sub cmdSnapshot_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSnapshot.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdSnapshot.Image = My.Resources._001_e
        Else
            cmdSnapshot.Image = My.Resources._001_a
        End If
    End Sub
    Private Sub cmdSnapshot_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSnapshot.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdSnapshot.Image = My.Resources._001_e
        Else
            cmdSnapshot.Image = My.Resources._001_a
        End If
    End Sub
    ''' <summary>
    ''' Toggles recording on the active camera. Stopping is unconditional. Starting needs
    ''' CheckOneCameraRecordSpace to pass, and then either a successful DoRecycle when the camera
    ''' has recycling enabled, or a CheckOneCameraFolderSpace result above 0. If DoRecycle fails or
    ''' the folder space is 0 or less, nothing starts and no message appears. Only a failed
    ''' record-space check reports through MsgBox and the status text.
    ''' </summary>
    Private Sub cmdRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRecord.Click
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then Exit Sub
        If SysInfo.CamCount <= 0 Then Exit Sub
        ' The guards are separate statements, so CamInfo is indexed only after CamCount is known
        ' to be above 0.
        If CamInfo(SysInfo.ActiveCam).IsAssign = False Then Exit Sub

        If CamInfo(SysInfo.ActiveCam).IsRecord Then
            CamStopRecord(SysInfo.ActiveCam, 0, 0, 0)
            ' After a click the image is _002_c when stopped and _002_d when recording, the same
            ' images MouseHover shows for each state while the pointer is still over the button.
            cmdRecord.Image = My.Resources._002_c
        Else
            'Check disk space
            If CheckOneCameraRecordSpace(SysInfo.ActiveCam) = True Then
                'If recycle enabled
                If CamInfo(SysInfo.ActiveCam).EnableRecycle Then
                    'Do the recycle 
                    'If recycle is done, then start recording 
                    If DoRecycle(SysInfo.ActiveCam) Then
                        CamStartRecord(SysInfo.ActiveCam, 0, 0, 0)
                        cmdRecord.Image = My.Resources._002_d
                    End If
                Else
                    'Check the last resource
                    If CheckOneCameraFolderSpace(SysInfo.ActiveCam) > 0 Then
                        'Start recording the data immediately
                        CamStartRecord(SysInfo.ActiveCam, 0, 0, 0)
                        cmdRecord.Image = My.Resources._002_d
                    End If
                End If
            Else
                MsgBox("Not enough HDD space for recording.", MsgBoxStyle.Information)
                ' The status row is chosen by CamInfo(SysInfo.ActiveCam).Index rather than by
                ' ActiveCam itself.
                PutStatusText(CamInfo(SysInfo.ActiveCam).Index, "Record", "DiskFull")
            End If
        End If
    End Sub
    Private Sub cmdRecord_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRecord.EnabledChanged
    End Sub
    ''' <summary>
    ''' MouseDown and MouseUp change the image only in setting or lock mode or when there are no
    ''' cameras. A normal press keeps whatever image MouseHover or the click last set.
    ''' </summary>
    Private Sub cmdRecord_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRecord.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdRecord.Image = My.Resources._002_e
        End If
        End Sub
    Private Sub cmdRecord_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRecord.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdRecord.Image = My.Resources._002_e
            Exit Sub
        End If
        ' CamInfo is indexed only after the guard above has exited for CamCount below 1. The hover
        ' image is _002_d while recording and _002_c otherwise.
        If CamInfo(SysInfo.ActiveCam).IsRecord Then
            cmdRecord.Image = My.Resources._002_d
        Else
            cmdRecord.Image = My.Resources._002_c
        End If
    End Sub
    Private Sub cmdRecord_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRecord.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdRecord.Image = My.Resources._002_e
            Exit Sub
        End If
        ' At rest the image is _002_b while recording and _002_a otherwise, so the button shows
        ' the recording state even without the pointer over it.
        If CamInfo(SysInfo.ActiveCam).IsRecord Then
            cmdRecord.Image = My.Resources._002_b
        Else
            cmdRecord.Image = My.Resources._002_a
        End If
     End Sub
    Private Sub cmdRecord_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRecord.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdRecord.Image = My.Resources._002_e
            End If
    End Sub
    Private Sub cmdTriggerOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTriggerOut.Click
    End Sub
    Private Sub cmdTriggerOut_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTriggerOut.EnabledChanged
    End Sub
    Private Sub cmdTriggerOut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTriggerOut.MouseDown
        
    End Sub
    Private Sub cmdTriggerOut_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTriggerOut.MouseHover
    End Sub
    Private Sub cmdTriggerOut_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTriggerOut.MouseLeave
    End Sub
    Private Sub cmdTriggerOut_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTriggerOut.MouseUp
    End Sub
    ''' <summary>
    ''' Toggles listening on the active camera. CamInfo.IsListen and Cam.FocusCamera are always set
    ''' together, so they stay equal. The image becomes _004_d when listening starts and _004_c when
    ''' it stops.
    ''' </summary>
    Private Sub cmdAudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAudio.Click
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then Exit Sub
        If SysInfo.CamCount <= 0 Then Exit Sub
        If CamInfo(SysInfo.ActiveCam).IsAssign = False Then Exit Sub
        'Start the camera to listen
        If CamInfo(SysInfo.ActiveCam).IsListen Then
            CamInfo(SysInfo.ActiveCam).IsListen = False
            Cam(SysInfo.ActiveCam).FocusCamera = False
            cmdAudio.Image = My.Resources._004_c
            Exit Sub
        End If
        CamInfo(SysInfo.ActiveCam).IsListen = True
        Cam(SysInfo.ActiveCam).FocusCamera = True
        cmdAudio.Image = My.Resources._004_d
    End Sub
    Private Sub cmdAudio_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAudio.EnabledChanged
    End Sub
    ''' <summary>
    ''' As with the record button, MouseDown and MouseUp only force _004_e in setting or lock mode
    ''' or with no cameras, and otherwise leave the current image.
    ''' </summary>
    Private Sub cmdAudio_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAudio.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdAudio.Image = My.Resources._004_e
        End If
    End Sub
    Private Sub cmdAudio_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAudio.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdAudio.Image = My.Resources._004_e
            Exit Sub
        End If
        ' And evaluates both operands, and the listening image is used only when the camera is
        ' both assigned and listening. Any other combination shows _004_c.
        If CamInfo(SysInfo.ActiveCam).IsAssign And CamInfo(SysInfo.ActiveCam).IsListen Then
            cmdAudio.Image = My.Resources._004_d
        Else
            cmdAudio.Image = My.Resources._004_c
        End If
    End Sub
    Private Sub cmdAudio_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAudio.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdAudio.Image = My.Resources._004_e
            Exit Sub
        End If
        ' At rest the image is _004_b for an assigned, listening camera and _004_a otherwise.
        If CamInfo(SysInfo.ActiveCam).IsAssign And CamInfo(SysInfo.ActiveCam).IsListen Then
            cmdAudio.Image = My.Resources._004_b
        Else
            cmdAudio.Image = My.Resources._004_a
        End If
    End Sub
    Private Sub cmdAudio_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAudio.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdAudio.Image = My.Resources._004_e
            End If
    End Sub
    Private Sub cmdLeftTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLeftTop.Click
    End Sub
    Private Sub cmdLeftTop_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLeftTop.EnabledChanged
    End Sub
    Private Sub cmdLeftTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLeftTop.MouseDown
    End Sub
    Private Sub cmdLeftTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLeftTop.MouseHover
    End Sub
    Private Sub cmdLeftTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLeftTop.MouseLeave
        
    End Sub
    Private Sub cmdLeftTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLeftTop.MouseUp
    End Sub

#End Region
#End Region
    Private Sub tmrTime_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrTime.Tick
        ' Now() returns a Date, and assigning it to Text converts it using the current culture's
        ' date and time format. The label can only be as current as the timer's interval allows.
        lblTime.Text = Now()
    End Sub
End Class
End Namespace
