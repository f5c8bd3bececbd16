' Code behind the main form that reflects each camera's capabilities on the toolbar, starts and
' stops live view and recording, adds and removes cameras, and switches the settings panels. The
' pieces share per-camera state through CamInfo and Cam, both indexed by camera slot 0 to 15, and
' through SysInfo. m_iCamNo maps a display position to a slot. Lists and checkboxes are filled in
' m_iCamNo order, so list row i is the camera in slot m_iCamNo(i). Deleting a camera rebuilds
' m_iCamNo and then rewrites every CamInfo.Index, and the recording routines keep three separate
' flags per camera (manual, schedule, motion).
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.IO

Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the toolbar images for one camera slot from its CamInfo flags. Across these branches,
    ''' images named with a trailing _b show a feature that is on, _a one that is available but off,
    ''' and _e (or a leading e_) one that is unsupported or belongs to an unassigned slot.
    ''' </summary>
    Public Sub RefreshCamStatus(ByVal iCam As Integer)

        If CamInfo(iCam).IsAssign Then
            If CamInfo(iCam).IsRecord Then
                cmdRecord.Image = My.Resources._002_b
            Else
                cmdRecord.Image = My.Resources._002_a
            End If

            ' When audio is off for the camera, listen and talk both get their unavailable images,
            ' whatever the camera supports.
            If CamInfo(iCam).Audio Then
                If CamInfo(iCam).SupportListen Then
                    If CamInfo(iCam).IsListen Then
                        cmdAudio.Image = My.Resources._004_b
                    Else
                        cmdAudio.Image = My.Resources._004_a
                    End If
                Else
                    cmdAudio.Image = My.Resources._004_e
                End If
                If CamInfo(iCam).SupportTalk Then
                    If CamInfo(iCam).IsTalk Then
                        cmdTalk.Image = My.Resources._005_b
                    Else
                        cmdTalk.Image = My.Resources._005_a
                    End If
                Else
                    cmdTalk.Image = My.Resources._005_e
                End If
            Else
                cmdAudio.Image = My.Resources._004_e
                cmdTalk.Image = My.Resources._005_e
            End If

            ' Pan/tilt support switches all ten direction, home and swing buttons together between
            ' the a_ and e_ image sets.
            If CamInfo(iCam).SupportPT Then
                cmdLeftTop.Image = My.Resources.a_57
                cmdTop.Image = My.Resources.a_59
                cmdRightTop.Image = My.Resources.a_62
                cmdLeft.Image = My.Resources.a_67
                cmdHome.Image = My.Resources.a_68
                cmdRight.Image = My.Resources.a_69
                cmdLeftBottom.Image = My.Resources.a_75
                cmdBottom.Image = My.Resources.a_76
                cmdRightBottom.Image = My.Resources.a_77
                cmdSwing.Image = My.Resources.a_71
            Else
                cmdLeftTop.Image = My.Resources.e_57
                cmdTop.Image = My.Resources.e_59
                cmdRightTop.Image = My.Resources.e_62
                cmdLeft.Image = My.Resources.e_67
                cmdHome.Image = My.Resources.e_68
                cmdRight.Image = My.Resources.e_69
                cmdLeftBottom.Image = My.Resources.e_75
                cmdBottom.Image = My.Resources.e_76
                cmdRightBottom.Image = My.Resources.e_77
                cmdSwing.Image = My.Resources.e_71
            End If

            If CamInfo(iCam).SupportTriggerOut Then
                If CamInfo(iCam).TriggerOut Then
                    cmdTriggerOut.Image = My.Resources._003_b
                Else
                    cmdTriggerOut.Image = My.Resources._003_a
                End If
            Else
                cmdTriggerOut.Image = My.Resources._003_e
            End If
            ' The scan button is unavailable when the view is locked or when only one camera
            ' exists. Otherwise ViewMode 4 picks b_34 and any other mode picks a_34; for example,
            ' three cameras in ViewMode 4 with no lock give b_34.
            If SysInfo.LockMode Then
                cmdScan.Image = My.Resources.e_34
            Else
                If SysInfo.CamCount > 1 Then
                    If SysInfo.ViewMode = 4 Then
                        cmdScan.Image = My.Resources.b_34
                    Else
                        cmdScan.Image = My.Resources.a_34
                    End If
                Else
                    cmdScan.Image = My.Resources.e_34
                End If
            End If
        Else
            cmdRecord.Image = My.Resources._002_e
            cmdAudio.Image = My.Resources._004_e
            cmdTalk.Image = My.Resources._005_e
            ' The snapshot image is set only in this unassigned branch; the assigned branch leaves
            ' it unchanged.
            cmdSnapshot.Image = My.Resources._001_e
            cmdLeftTop.Image = My.Resources.e_57
            cmdTop.Image = My.Resources.e_59
            cmdRightTop.Image = My.Resources.e_62
            cmdLeft.Image = My.Resources.e_67
            cmdHome.Image = My.Resources.e_68
            cmdRight.Image = My.Resources.e_69
            cmdLeftBottom.Image = My.Resources.e_75
            cmdBottom.Image = My.Resources.e_76
            cmdRightBottom.Image = My.Resources.e_77
            cmdSwing.Image = My.Resources.e_71
            cmdTriggerOut.Image = My.Resources._003_e
        End If

    End Sub

    Private Sub CamPlay(ByVal iCam As Integer)

        ' Listening starts together with the video only when the camera supports it.
        Cam(iCam).Play()
        If CamInfo(iCam).SupportListen Then
            Cam(iCam).AudioListen()
        End If

    End Sub

    Private Sub CamStop(ByVal iCam As Integer)

        ' Audio listening is stopped before the video stream.
        Cam(iCam).StopAudioListen()
        Cam(iCam).Stop()

    End Sub

    ''' <summary>
    ''' Creates the per-camera recording folders and starts recording. RecordMode 0 drives IsRecord,
    ''' 1 drives IsScheduleRecord and 2 drives IsMotionRecord. Param1 and Param2 are not read here.
    ''' </summary>
    Private Sub CamStartRecord(ByVal iCam As Integer, ByVal RecordMode As Integer, ByVal Param1 As Integer, ByVal Param2 As Integer)

        Dim tmpPath As String
        Dim sPath As String
        Dim sNormalRecordPath As String
        Dim sMotionRecordPath As String
        ' SysInfo.RecordPath must not be empty, because its last character is read here first.
        ' After the next step a backslash is appended if missing, and then one character is
        ' removed, so sPath never ends in a backslash: "D:\Rec" and "D:\Rec\" both become
        ' "D:\Rec".
        tmpPath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
        If tmpPath <> "\" Then
            sPath = SysInfo.RecordPath + "\"
        Else
            sPath = SysInfo.RecordPath
        End If

        sPath = Mid(sPath, 1, sPath.Length - 1)

        If My.Computer.FileSystem.DirectoryExists(sPath) = False Then
            My.Computer.FileSystem.CreateDirectory(sPath)
        End If

        ' Each camera gets its own folder named host_port, for example
        ' "D:\Rec\cam1_80\NormalRecordingFile", with a sibling MotionRecordingFile folder. Both
        ' paths are handed to the Cam object before any recording starts.
        sNormalRecordPath = sPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString & "\NormalRecordingFile"
        If My.Computer.FileSystem.DirectoryExists(sNormalRecordPath) = False Then
            My.Computer.FileSystem.CreateDirectory(sNormalRecordPath)
        End If

        sMotionRecordPath = sPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString & "\MotionRecordingFile"
        If My.Computer.FileSystem.DirectoryExists(sMotionRecordPath) = False Then
            My.Computer.FileSystem.CreateDirectory(sMotionRecordPath)
        End If

        Cam(iCam).RecordPath = sNormalRecordPath
        Cam(iCam).MotionRecordPath = sMotionRecordPath

        ' Recycling runs before manual and scheduled recording only, and only when it is enabled
        ' for the camera. Recording goes ahead whatever DoRecycle returns.
        If RecordMode = 0 Or RecordMode = 1 Then
            If CamInfo(iCam).EnableRecycle Then
                If DoRecycle(iCam) = False Then
                End If
            End If
        End If

        Select Case RecordMode
            Case 0
                ' Manual recording starts only if IsRecord is false, so a repeat request does not
                ' restart it. The status panel shows Record and the camera's Recycle setting.
                If CamInfo(iCam).IsRecord = False Then
                    Cam(iCam).StartRecord()
                    CamInfo(iCam).IsRecord = True
                    PutStatusText(CamInfo(iCam).Index, "Record", "On")
                    If CamInfo(iCam).EnableRecycle Then
                        PutStatusText(CamInfo(iCam).Index, "Recycle", "On")
                    Else
                        PutStatusText(CamInfo(iCam).Index, "Recycle", "Off")
                    End If
                End If

                ' If a scheduled recording is running, it is stopped and restarted after a 100 ms
                ' pause. The flag moves from IsScheduleRecord to IsRecord, so the running
                ' recording now counts as manual.
                If CamInfo(iCam).IsScheduleRecord Then
                    Cam(iCam).StopRecord()
                    CamInfo(iCam).IsScheduleRecord = False
                    Sleep(100)
                    Cam(iCam).StartRecord()
                    CamInfo(iCam).IsRecord = True
                End If
            Case 1
                ' Scheduled start checks only IsRecord. It sets IsScheduleRecord but leaves
                ' IsRecord false.
                If CamInfo(iCam).IsRecord = False Then
                    Cam(iCam).StartRecord()
                    CamInfo(iCam).IsScheduleRecord = True
                    PutStatusText(CamInfo(iCam).Index, "Record", "On")
                    If CamInfo(iCam).EnableRecycle Then
                        PutStatusText(CamInfo(iCam).Index, "Recycle", "On")
                    Else
                        PutStatusText(CamInfo(iCam).Index, "Recycle", "Off")
                    End If
                End If
            ' Motion recording has no guard, so each call starts it again.
            Case 2
                Cam(iCam).StartMotionRecord()
                CamInfo(iCam).IsMotionRecord = True
                PutStatusText(CamInfo(iCam).Index, "Record", "On")
        End Select


    End Sub

    ''' <summary>
    ''' Clears only the flag for the given mode. The status panel shows Record and Recycle Off only
    ''' when all three flags are false. For example, with manual and motion recording both running,
    ''' stopping mode 2 leaves Record On.
    ''' </summary>
    Private Sub CamStopRecord(ByVal iCam As Integer, ByVal RecordMode As Integer, ByVal Param1 As Integer, ByVal Param2 As Integer)

        If RecordMode = 0 Then
            Cam(iCam).StopRecord()
            CamInfo(iCam).IsRecord = False
        End If
        If RecordMode = 1 Then
            Cam(iCam).StopRecord()
            CamInfo(iCam).IsScheduleRecord = False
        End If
        If RecordMode = 2 Then
            Cam(iCam).StopMotionRecord()
            CamInfo(iCam).IsMotionRecord = False
        End If
        If CamInfo(iCam).IsRecord = False And CamInfo(iCam).IsScheduleRecord = False And CamInfo(iCam).IsMotionRecord = False Then
            PutStatusText(CamInfo(iCam).Index, "Record", "Off")
            PutStatusText(CamInfo(iCam).Index, "Recycle", "Off")
        End If

    End Sub

    ''' <summary>
    ''' Opens the add-camera dialog with a blank address and port 80 while fewer than 16 cameras
    ''' exist; otherwise it shows message 11. AddCamWnd is false both before and after the modal
    ''' dialog.
    ''' </summary>
    Private Sub btnAddNewCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim LVListCount As Integer = 0

        LVListCount = lvCamList.Items.Count

        If SysInfo.CamCount < 16 Then
            SysInfo.AddCamWnd = False
            frmAddCamera.txtIPAddress.Text = ""
            frmAddCamera.txtPort.Text = "80"
            frmAddCamera.ShowDialog()
            SysInfo.AddCamWnd = False
        Else
            MsgBox(m_sMessage(11), MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected camera after confirmation, stops its stream, and rebuilds the
    ''' position-to-slot table. m_bCameraReset stays true while the table is being changed.
    ''' </summary>
    Private Sub btnDelecteCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ActiveCam As Integer
        Dim bTmp As Boolean
        Dim iCamCount As Integer
        Dim Index As Integer
        Dim SelectedItem As Integer
        Dim itmx As System.Windows.Forms.ListViewItem
        Dim iCam As Integer
        Dim i As Integer

        iCamCount = lvCamList.Items.Count
        If iCamCount < 1 Then Exit Sub

        SelectedItem = lvCamList.SelectedItems.Count
        If SelectedItem < 1 Then Exit Sub

        itmx = lvCamList.SelectedItems(0)
        Index = itmx.Index

        ' Positions above 15 are rejected because m_iCamNo holds 16 entries.
        If Index < 0 Or Index > 15 Then Exit Sub

        'Confirm Delete the camera
        If MsgBox(m_sMessage(12), MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        m_bCameraReset = True

        iCam = CInt(m_iCamNo(Index))

        Call CamStop(iCam)
        bTmp = False
        ' Records whether the deleted camera was the active one before the list row is removed.
        If SysInfo.ActiveCam = m_iCamNo(Index) Then bTmp = True
        lvCamList.Items.RemoveAt(Index)

        CamInfo(iCam).IsAssign = False
        SysInfo.CamCount = lvCamList.Items.Count
        ' lvAllCameraStatus is assumed to use the same row order as lvCamList, so the same Index
        ' is removed from it.
        If lvAllCameraStatus.Items.Count > 0 Then lvAllCameraStatus.Items.RemoveAt(Index)

        ' Shifts the later positions down by one. For example, with four cameras in table 3,0,5,1,
        ' deleting position 1 sets CamCount to 3 and the table to 3,5,1.
        For i = Index To SysInfo.CamCount - 1
            m_iCamNo(i) = m_iCamNo(i + 1)
        Next i

        ActiveCam = SysInfo.CamCount

        ' Refills positions from CamCount upward with the unassigned slots in ascending order. The
        ' 16 entries therefore again list each slot once, provided the number of assigned slots
        ' equals CamCount.
        For i = 0 To 15
            If CamInfo(i).IsAssign = False Then
                m_iCamNo(ActiveCam) = i
                ActiveCam = ActiveCam + 1
            End If
        Next i

        ' Every slot's Index is rewritten to its new position, including unassigned slots, because
        ' later code finds status rows and layout positions by Index.
        For i = 0 To 15
            iCam = CInt(m_iCamNo(i))
            CamInfo(iCam).Index = i
        Next i

        m_bCameraReset = False

        ' If the active camera was deleted, the camera now at position 0 becomes active. With no
        ' cameras left, that is the lowest unassigned slot.
        If bTmp = True Then
            SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = CInt(m_iCamNo(0))
            Call PutActiveBorder(SysInfo.ActiveCam)
        End If
        ' Redraws the video layout for the current view mode so the removed camera's window
        ' disappears.
        Call ChangeViewMode(SysInfo.ViewMode)

    End Sub

    ''' <summary>
    ''' Each PageOf routine makes its own panel visible and hides the other twelve. A new panel has
    ''' to be added to every one of these routines.
    ''' </summary>
    Private Sub PageOfCameraList()

        palCameraList.Visible = True
        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        ' The list is rebuilt in m_iCamNo order. The delete handler relies on this when it maps
        ' the selected row back to a slot.
        lvCamList.Items.Clear()
        For i As Integer = 0 To SysInfo.CamCount - 1
            lvCamList.Items.Add(CamInfo(CInt(m_iCamNo(i))).RemoteHost)
            lvCamList.Items(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(CInt(m_iCamNo(i))).Name)
            lvCamList.Items(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(CInt(m_iCamNo(i))).MacAddress)
        Next

        lblProfile.Text = SysInfo.Profile

    End Sub

    Private Sub PageOfRecord()

        ' Any runtime error jumps to L0, which skips the rest of the page setup, including the
        ' m_bTmpDays reset.
        On Error GoTo L0

        palCameraList.Visible = False
        palRecord.Visible = True
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        lblRecordPath.Text = SysInfo.RecordPath

        cboFileSize.Items.Clear()
        cboFileSize.Items.Add("20")
        cboFileSize.Items.Add("40")
        cboFileSize.Items.Add("60")
        cboFileSize.Items.Add("80")
        cboFileSize.Items.Add("100")
        ' A stored size that is not one of the five choices shows as 20 in the list, but
        ' SysInfo.FileSize itself is not changed.
        Select Case SysInfo.FileSize
            Case 20 : cboFileSize.SelectedItem = cboFileSize.Items(0)
            Case 40 : cboFileSize.SelectedItem = cboFileSize.Items(1)
            Case 60 : cboFileSize.SelectedItem = cboFileSize.Items(2)
            Case 80 : cboFileSize.SelectedItem = cboFileSize.Items(3)
            Case 100 : cboFileSize.SelectedItem = cboFileSize.Items(4)
            Case Else : cboFileSize.SelectedItem = cboFileSize.Items(0)
        End Select

        ' RecycleSize is clamped to 1000 when it is outside 1000 to 1000000; for example, 500
        ' becomes 1000. This is written back to SysInfo before it is shown.
        If (SysInfo.RecycleSize > 1000000) Or (SysInfo.RecycleSize < 1000) Then SysInfo.RecycleSize = 1000
        nudRecycleSize.Value = SysInfo.RecycleSize

        ' Checkbox n shows the recycle flag of the camera at position n-1, that is slot
        ' m_iCamNo(n-1). It is enabled only when at least n cameras exist, so 5 cameras enable
        ' checkboxes 1 to 5 and clear and disable the rest.
        If SysInfo.CamCount >= 16 Then
            chkRecycle16.Enabled = True
            chkRecycle16.Checked = CamInfo(CInt(m_iCamNo(15))).EnableRecycle
        Else
            chkRecycle16.Checked = False
            chkRecycle16.Enabled = False
        End If

        If SysInfo.CamCount >= 15 Then
            chkRecycle15.Enabled = True
            chkRecycle15.Checked = CamInfo(CInt(m_iCamNo(14))).EnableRecycle
        Else
            chkRecycle15.Checked = False
            chkRecycle15.Enabled = False
        End If

        If SysInfo.CamCount >= 14 Then
            chkRecycle14.Enabled = True
            chkRecycle14.Checked = CamInfo(CInt(m_iCamNo(13))).EnableRecycle
        Else
            chkRecycle14.Checked = False
            chkRecycle14.Enabled = False
        End If

        If SysInfo.CamCount >= 13 Then
            chkRecycle13.Enabled = True
            chkRecycle13.Checked = CamInfo(CInt(m_iCamNo(12))).EnableRecycle
        Else
            chkRecycle13.Checked = False
            chkRecycle13.Enabled = False
        End If

        If SysInfo.CamCount >= 12 Then
            chkRecycle12.Enabled = True
            chkRecycle12.Checked = CamInfo(CInt(m_iCamNo(11))).EnableRecycle
        Else
            chkRecycle12.Checked = False
            chkRecycle12.Enabled = False
        End If

        If SysInfo.CamCount >= 11 Then
            chkRecycle11.Enabled = True
            chkRecycle11.Checked = CamInfo(CInt(m_iCamNo(10))).EnableRecycle
        Else
            chkRecycle11.Checked = False
            chkRecycle11.Enabled = False
        End If

        If SysInfo.CamCount >= 10 Then
            chkRecycle10.Enabled = True
            chkRecycle10.Checked = CamInfo(CInt(m_iCamNo(9))).EnableRecycle
        Else
            chkRecycle10.Checked = False
            chkRecycle10.Enabled = False
        End If

        If SysInfo.CamCount >= 9 Then
            chkRecycle9.Enabled = True
            chkRecycle9.Checked = CamInfo(CInt(m_iCamNo(8))).EnableRecycle
        Else
            chkRecycle9.Checked = False
            chkRecycle9.Enabled = False
        End If

        If SysInfo.CamCount >= 8 Then
            chkRecycle8.Enabled = True
            chkRecycle8.Checked = CamInfo(CInt(m_iCamNo(7))).EnableRecycle
        Else
            chkRecycle8.Checked = False
            chkRecycle8.Enabled = False
        End If

        If SysInfo.CamCount >= 7 Then
            chkRecycle7.Enabled = True
            chkRecycle7.Checked = CamInfo(CInt(m_iCamNo(6))).EnableRecycle
        Else
            chkRecycle7.Checked = False
            chkRecycle7.Enabled = False
        End If

        If SysInfo.CamCount >= 6 Then
            chkRecycle6.Enabled = True
            chkRecycle6.Checked = CamInfo(CInt(m_iCamNo(5))).EnableRecycle
        Else
            chkRecycle6.Checked = False
            chkRecycle6.Enabled = False
        End If

        If SysInfo.CamCount >= 5 Then
            chkRecycle5.Enabled = True
            chkRecycle5.Checked = CamInfo(CInt(m_iCamNo(4))).EnableRecycle
        Else
            chkRecycle5.Checked = False
            chkRecycle5.Enabled = False
        End If

        If SysInfo.CamCount >= 4 Then
            chkRecycle4.Enabled = True
            chkRecycle4.Checked = CamInfo(CInt(m_iCamNo(3))).EnableRecycle
        Else
            chkRecycle4.Checked = False
            chkRecycle4.Enabled = False
        End If

        If SysInfo.CamCount >= 3 Then
            chkRecycle3.Enabled = True
            chkRecycle3.Checked = CamInfo(CInt(m_iCamNo(2))).EnableRecycle
        Else
            chkRecycle3.Checked = False
            chkRecycle3.Enabled = False
        End If

        If SysInfo.CamCount >= 2 Then
            chkRecycle2.Enabled = True
            chkRecycle2.Checked = CamInfo(CInt(m_iCamNo(1))).EnableRecycle
        Else
            chkRecycle2.Checked = False
            chkRecycle2.Enabled = False
        End If

        If SysInfo.CamCount >= 1 Then
            chkRecycle1.Enabled = True
            chkRecycle1.Checked = CamInfo(CInt(m_iCamNo(0))).EnableRecycle
        Else
            chkRecycle1.Checked = False
            chkRecycle1.Enabled = False
        End If

        ' Resets all 48 entries of m_bTmpDays each time the page opens.
        For TmpValue As Integer = 0 To 47
            m_bTmpDays(TmpValue) = False
        Next

L0:
    End Sub

    Private Sub PageOfAudio()

        palCameraList.Visible = False
        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = True
        palCameraConfig.Visible = False

        cboCameraAudio.Items.Clear()

        Dim sTmp As String

        If SysInfo.CamCount > 0 Then
            cboCameraAudio.Enabled = True
            For i As Integer = 0 To SysInfo.CamCount - 1
                ' Entries are numbered from 1 in display order and show the host and name after
                ' m_sCameraString.
                sTmp = m_sCameraString + Trim(CStr(i + 1)) + " " + CamInfo(CInt(m_iCamNo(i))).RemoteHost + " " + CamInfo(CInt(m_iCamNo(i))).Name
                cboCameraAudio.Items.Add(sTmp)
            Next

            ' The check box and apply button reflect only the first camera, which is selected
            ' here. They are not updated for other entries in this routine.
            cboCameraAudio.SelectedIndex = 0
            ' If the first camera has no audio device, the combo box, check box and apply button
            ' are all disabled.
            If Cam(CInt(m_iCamNo(0))).AudioDevice Then
                If CamInfo(CInt(m_iCamNo(0))).SupportListen Then
                    chkCameraAudio.Enabled = True
                    btnApplyCameraAudio.Enabled = True
                    If CamInfo(CInt(m_iCamNo(0))).Audio Then
                        chkCameraAudio.Checked = True
                    Else
                        chkCameraAudio.Checked = False
                    End If
                Else
                    ' When listening is unsupported, the check box is cleared and disabled, but
                    ' the apply button stays enabled.
                    chkCameraAudio.Enabled = False
                    chkCameraAudio.Checked = False
                    btnApplyCameraAudio.Enabled = True
                End If

            Else
                cboCameraAudio.Enabled = False
                chkCameraAudio.Enabled = False
                btnApplyCameraAudio.Enabled = False
            End If
        Else
            cboCameraAudio.Enabled = False
            chkCameraAudio.Enabled = False
            btnApplyCameraAudio.Enabled = False
        End If

    End Sub

    Private Sub PageOfAbout()

        palCameraList.Visible = False
        palRecord.Visible = False
        palAbout.Visible = True
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        ' The version label combines the form caption with the assembly version.
        lblVersion.Text = Text & " " & My.Application.Info.Version.ToString

    End Sub

    Private Sub PageOfCameraConfig()

        palCameraList.Visible = False
        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = True

        ' Lists cameras in display order with host, name and location.
        lvCameraConfig.Items.Clear()
        For i As Integer = 0 To SysInfo.CamCount - 1
            lvCameraConfig.Items.Add(CamInfo(CInt(m_iCamNo(i))).RemoteHost)
            lvCameraConfig.Items(lvCameraConfig.Items.Count - 1).SubItems.Add(CamInfo(CInt(m_iCamNo(i))).Name)
            lvCameraConfig.Items(lvCameraConfig.Items.Count - 1).SubItems.Add(CamInfo(CInt(m_iCamNo(i))).Location)

        Next

    End Sub

    Private Sub PageOfOther()

        palCameraList.Visible = False
        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = True
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        ' A scan delay outside 2 to 20 is reset to 2, not clamped to the nearer limit, so 25
        ' becomes 2. The value is written back to SysInfo before it is shown.
        If (SysInfo.ScanDelay > 20 Or SysInfo.ScanDelay < 2) Then SysInfo.ScanDelay = 2
        nudScanDelay.Value = SysInfo.ScanDelay

    End Sub

End Class
End Namespace
