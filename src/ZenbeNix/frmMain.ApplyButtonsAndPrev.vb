' Event handlers on the main form copy recording, proxy and schedule settings from the settings
' controls into the shared SysInfo, Cam and CamInfo state, and two of them save the result with
' WriteULViewProfile. They also swap the toolbar button images and move the active camera
' backwards through the view pages. m_iCamNo maps a display position to the camera number used to
' index Cam, CamInfo and the schedule arrays, and CamInfo(...).Index maps a camera back to its
' position. Schedules live in flat arrays, where each camera number owns a fixed-size block.
' Selecting a row in lvAllCameraStatus is what drives a change of active camera.
Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks the chosen folder and the disk space first, and returns at the first failure. It then
    ''' stores the file and recycle sizes, creates a folder pair for each camera, and gives each
    ''' camera its paths, file size and recycle flag. Last, it refreshes the status texts, saves the
    ''' profile and shows the free space.
    ''' </summary>
    Private Sub btnApplyRecording_Click(sender As System.Object, e As System.EventArgs) Handles btnApplyRecording.Click
        Dim I As Integer
        Dim strRecordPath As String
        Dim strMotionRecordPath As String
        Dim tmpDisk As IO.DriveInfo
        Dim strRecordDrive As String
        Dim strLastChar As String

        If My.Computer.FileSystem.DirectoryExists(lblRecordPath.Text) Then
            SysInfo.RecordPath = lblRecordPath.Text
        Else
            MessageBox.Show("The recording path is not exist !", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' SysInfo.RecordPath is already set by this point, so it keeps the new folder even when
        ' this check fails. The spin box goes back to the stored recycle size, and its text is
        ' selected so the user can type over it.
        If Not CheckTotalRecordSpace(SysInfo.CamCount, nudRecycleSize.Value) Then
            MessageBox.Show("Not enough HDD space for recording !", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            nudRecycleSize.Value = SysInfo.RecycleSize
            nudRecycleSize.Select(0, nudRecycleSize.Value.ToString.Length)
            nudRecycleSize.Focus()
            Exit Sub
        End If
        ' If no file size is selected, the combo box is reset to its first entry, but
        ' SysInfo.FileSize keeps its old value for this apply.
        If cboFileSize.SelectedIndex > -1 Then
            SysInfo.FileSize = cboFileSize.SelectedItem
        Else
            cboFileSize.SelectedIndex = 0
        End If

        SysInfo.RecycleSize = nudRecycleSize.Value

        ' These steps remove any trailing backslash so that "\" can be added between parts. For
        ' example, "D:\Rec" becomes "D:\Rec\" and then "D:\Rec", and "D:\" becomes "D:". The later
        ' paths are then built without a doubled separator.
        strLastChar = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
        If strLastChar <> "\" Then
            strLastChar = SysInfo.RecordPath & "\"
        Else
            strLastChar = SysInfo.RecordPath
        End If
        strRecordDrive = Mid(strLastChar, 1, strLastChar.Length - 1)
        If Not My.Computer.FileSystem.DirectoryExists(strRecordDrive) Then
            My.Computer.FileSystem.CreateDirectory(strRecordDrive)
        End If

        ' Loops over display positions. A camera at host h and port 80 gets
        ' "D:\Rec\h_80\NormalRecordingFile" and "D:\Rec\h_80\MotionRecordingFile", and each folder
        ' is created only if it is missing.
        For I = 0 To SysInfo.CamCount - 1
            strRecordPath = strRecordDrive & "\" & Cam(m_iCamNo(I)).RemoteHost & "_" & Cam(m_iCamNo(I)).RemotePort.ToString & "\NormalRecordingFile"
            If Not My.Computer.FileSystem.DirectoryExists(strRecordPath) Then
                My.Computer.FileSystem.CreateDirectory(strRecordPath)
            End If

            strMotionRecordPath = strRecordDrive & "\" & Cam(m_iCamNo(I)).RemoteHost & "_" & Cam(m_iCamNo(I)).RemotePort.ToString & "\MotionRecordingFile"
            If Not My.Computer.FileSystem.DirectoryExists(strMotionRecordPath) Then
                My.Computer.FileSystem.CreateDirectory(strMotionRecordPath)
            End If

            Cam(m_iCamNo(I)).RecordPath = strRecordPath
            Cam(m_iCamNo(I)).MotionRecordPath = strMotionRecordPath
            Cam(m_iCamNo(I)).RecFileSize = SysInfo.FileSize

            Select Case I
                Case 0
                    CamInfo(m_iCamNo(0)).EnableRecycle = chkRecycle1.Checked
                Case 1
                    CamInfo(m_iCamNo(1)).EnableRecycle = chkRecycle2.Checked
                Case 2
                    CamInfo(m_iCamNo(2)).EnableRecycle = chkRecycle3.Checked
                Case 3
                    CamInfo(m_iCamNo(3)).EnableRecycle = chkRecycle4.Checked
                Case 4
                    CamInfo(m_iCamNo(4)).EnableRecycle = chkRecycle5.Checked
                Case 5
                    CamInfo(m_iCamNo(5)).EnableRecycle = chkRecycle6.Checked
                Case 6
                    CamInfo(m_iCamNo(6)).EnableRecycle = chkRecycle7.Checked
                Case 7
                    CamInfo(m_iCamNo(7)).EnableRecycle = chkRecycle8.Checked
                Case 8
                    CamInfo(m_iCamNo(8)).EnableRecycle = chkRecycle9.Checked
                Case 9
                    CamInfo(m_iCamNo(9)).EnableRecycle = chkRecycle10.Checked
                Case 10
                    CamInfo(m_iCamNo(10)).EnableRecycle = chkRecycle11.Checked
                Case 11
                    CamInfo(m_iCamNo(11)).EnableRecycle = chkRecycle12.Checked
                Case 12
                    CamInfo(m_iCamNo(12)).EnableRecycle = chkRecycle13.Checked
                Case 13
                    CamInfo(m_iCamNo(13)).EnableRecycle = chkRecycle14.Checked
                Case 14
                    CamInfo(m_iCamNo(14)).EnableRecycle = chkRecycle15.Checked
                Case 15
                    CamInfo(m_iCamNo(15)).EnableRecycle = chkRecycle16.Checked
            End Select

            ' The Recycle status is shown only for assigned cameras that record continuously or on
            ' a schedule. If none of the three recording kinds is active, Record is shown as Off.
            If CamInfo(m_iCamNo(I)).IsAssign AndAlso (CamInfo(m_iCamNo(I)).IsRecord Or CamInfo(m_iCamNo(I)).IsScheduleRecord) Then
                If CamInfo(m_iCamNo(I)).EnableRecycle Then
                    PutStatusText(I, "Recycle", "On")
                Else
                    PutStatusText(I, "Recycle", "Off")
                End If
            End If
            If Not CamInfo(m_iCamNo(I)).IsRecord And Not CamInfo(m_iCamNo(I)).IsScheduleRecord And Not CamInfo(m_iCamNo(I)).IsMotionRecord Then
                PutStatusText(I, "Record", "Off")
            End If
        Next

        WriteULViewProfile()

        ' AvailableFreeSpace is in bytes, and integer division by 1048576 gives whole megabytes,
        ' so 5368709120 bytes shows as 5120 MB. Str puts a leading space before a non-negative
        ' number.
        tmpDisk = My.Computer.FileSystem.GetDriveInfo(SysInfo.RecordPath)
        lblFreeSpace.Text = Str(tmpDisk.AvailableFreeSpace \ 1048576) & "  MB"
    End Sub

    ''' <summary>
    ''' Fires on both deselect and select. When the selection moves between rows, the old row's
    ''' deselect enables tmrList and sets bPoint, and the new row's select turns them off again. The
    ''' timer stays running only when no new row gets selected, and no deselect starts it while
    ''' m_bCameraReset is set.
    ''' </summary>
    Private Sub lvAllCameraStatus_ItemSelectionChanged(sender As System.Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvAllCameraStatus.ItemSelectionChanged
        If lvAllCameraStatus.Items.Count > 0 Then
            If e.IsSelected Then
                If bPoint Then
                    tmrList.Enabled = False
                    bPoint = False
                End If
                StopMusicFile(0)

                ' When SysInfo.ViewMode equals 4, a selection stops the music but leaves the
                ' active camera unchanged. LastActiveCam is updated only when the camera really
                ' changes.
                If SysInfo.ViewMode <> 4 Then
                    If SysInfo.ActiveCam <> m_iCamNo(e.ItemIndex) Then SysInfo.LastActiveCam = SysInfo.ActiveCam
                    SysInfo.ActiveCam = m_iCamNo(e.ItemIndex)
                    HnadleActiveCamChange(SysInfo.ActiveCam, 1)
                End If
            Else
                If Not m_bCameraReset Then
                    bPoint = True
                    tmrList.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The proxy host, port and bypass option are enabled or disabled together with the checkbox.
    ''' </summary>
    Private Sub chkEnableProxy_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnableProxy.CheckedChanged
        If chkEnableProxy.Checked Then
            txtProxyServer.Enabled = True
            txtProxyPort.Enabled = True
            chkBypassProxy.Enabled = True
        Else
            txtProxyServer.Enabled = False
            txtProxyPort.Enabled = False
            chkBypassProxy.Enabled = False
        End If
    End Sub

    Private Sub btnApplyProxy_Click(sender As System.Object, e As System.EventArgs) Handles btnApplyProxy.Click
        If chkEnableProxy.Checked Then
            ' An empty or non-numeric port is refused before anything is stored, since CLng would
            ' throw on it.
            If Not IsNumeric(Trim(txtProxyPort.Text)) Then
                MsgBox("Invalid port value !!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' When the proxy is turned off, only the flag is cleared, and the stored host, port
            ' and bypass setting keep their values. The host text is not checked and may be empty.
            SysInfo.EnableProxyServer = True
            SysInfo.ProxyServerHost = Trim(txtProxyServer.Text)
            SysInfo.ProxyServerPort = CLng(Trim(txtProxyPort.Text))
            SysInfo.BypassLocalIP = chkBypassProxy.Checked
        Else
            SysInfo.EnableProxyServer = False
        End If

        WriteULViewProfile()
    End Sub

    ''' <summary>
    ''' Removes the first selected row, then numbers the first column again as 1..n so it has no
    ''' gaps. For example, deleting row 2 of 3 leaves rows numbered 1 and 2. The schedule arrays
    ''' change only when the schedule is applied.
    ''' </summary>
    Private Sub BtnDelDateSchedule_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelDatesSchedule.Click
        Dim Index As Integer
        Dim I As Integer

        If lvDatesSchedule.Items.Count > 0 AndAlso lvDatesSchedule.SelectedItems.Count > 0 Then
            Index = lvDatesSchedule.SelectedItems(0).Index
            lvDatesSchedule.Items.RemoveAt(Index)

            For I = 0 To lvDatesSchedule.Items.Count - 1
                lvDatesSchedule.Items(I).Text = Trim(Str(I + 1))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Turns off tmrSchedule, waits one second with the wait cursor, and stops this camera's
    ''' schedule recording if it is active. It then saves whichever tab is open, either the date
    ''' ranges or the day grid, and turns the timer back on at the end.
    ''' </summary>
    Private Sub btnApplySchedule_Click(sender As System.Object, e As System.EventArgs) Handles btnApplySchedule.Click
        Dim CurCamNo As Integer
        Dim I As Integer
        Dim StartDate As Date
        Dim StopDate As Date

        If cboSchedule.SelectedIndex > -1 Then
            CurCamNo = cboSchedule.SelectedIndex
            tmrSchedule.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Sleep(1000)
            If CamInfo(m_iCamNo(CurCamNo)).IsScheduleRecord Then
                Cam(m_iCamNo(CurCamNo)).StopRecord()
                PutStatusText(CurCamNo, "Record", "Off")
                CamInfo(m_iCamNo(CurCamNo)).IsScheduleRecord = False
            End If

            If tabSchedule.SelectedIndex = 0 Then
                ' The count is stored first. Array slots past the new count keep their old dates,
                ' but readers stop at the count, so those slots are ignored.
                m_iTotalDatesSch(m_iCamNo(CurCamNo)) = lvDatesSchedule.Items.Count
                If lvDatesSchedule.Items.Count > 0 Then
                    For I = 0 To lvDatesSchedule.Items.Count - 1
                        StartDate = Trim(lvDatesSchedule.Items(I).SubItems(1).Text)
                        StopDate = Trim(lvDatesSchedule.Items(I).SubItems(2).Text)
                        m_dStartDate(I + (MAX_NUMBER_OF_DATES * m_iCamNo(CurCamNo))) = StartDate
                        m_dStopDate(I + (MAX_NUMBER_OF_DATES * m_iCamNo(CurCamNo))) = StopDate

                    Next
                End If
            Else
                ' Only the day on the selected tabDaysSchedule tab is saved, so lvDaysSchedule
                ' needs at least 48 items. Each camera block holds 7 days of MAX_NUMBER_OF_DAYS
                ' entries, so camera 1, tab 2, item 5 maps to MAX_NUMBER_OF_DAYS*7 +
                ' 2*MAX_NUMBER_OF_DAYS + 5.
                For I = 0 To 47
                    m_bDaysSch(m_iCamNo(CurCamNo) * MAX_NUMBER_OF_DAYS * 7 + tabDaysSchedule.SelectedIndex * MAX_NUMBER_OF_DAYS + I) = lvDaysSchedule.Items(I).Checked
                Next
            End If
            tmrSchedule.Enabled = True
            Me.Cursor = Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' Switches back to the dates tab and fills lvDatesSchedule again from the selected camera's
    ''' block of the date arrays. Dates are shown with Date.ToString, which is the text
    ''' btnApplySchedule later parses back. The day grid is not reloaded here.
    ''' </summary>
    Private Sub cboSchedule_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSchedule.SelectedIndexChanged
        Dim cIndex As Integer
        Dim I As Integer

        ' With no cameras, m_iCamNo has no entry for the selected index, so the handler returns
        ' early.
        If SysInfo.CamCount <= 0 Then
            Exit Sub
        End If

        tabSchedule.SelectedIndex = 0

        cIndex = cboSchedule.SelectedIndex

        If cIndex > -1 Then
            lvDatesSchedule.Items.Clear()

            If m_iTotalDatesSch(m_iCamNo(cIndex)) > 0 Then
                For I = 0 To m_iTotalDatesSch(m_iCamNo(cIndex)) - 1
                    lvDatesSchedule.Items.Add(Trim(I + 1))
                    lvDatesSchedule.Items(lvDatesSchedule.Items.Count - 1).SubItems.Add(m_dStartDate(I + (MAX_NUMBER_OF_DATES * m_iCamNo(cboSchedule.SelectedIndex))).ToString)
                    lvDatesSchedule.Items(lvDatesSchedule.Items.Count - 1).SubItems.Add(m_dStopDate(I + (MAX_NUMBER_OF_DATES * m_iCamNo(cboSchedule.SelectedIndex))).ToString)

                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' True sets the a_ images and sets cmdSetting or cmdLock to its c_ image while SettingMode or
    ''' LockMode is on. It also enables the camera list and the minimize box. False sets the e_
    ''' images, with d_ for an active mode, and disables the camera list. In that case the minimize
    ''' box is removed only under LockMode and is otherwise left as it was.
    ''' </summary>
    Private Sub LockButton(bOnOff As Boolean)
        If bOnOff Then
            If SysInfo.SettingMode Then
                cmdSetting.Image = My.Resources.c_3
            Else
                cmdSetting.Image = My.Resources.a_3
            End If
            cmdPlay.Image = My.Resources.a_5

            If SysInfo.LockMode Then
                cmdLock.Image = My.Resources.c_7
            Else
                cmdLock.Image = My.Resources.a_7
            End If

            cmdAllRecord.Image = My.Resources.a_9

            cmdViewMode1.Image = My.Resources.a_16
            cmdViewMode4.Image = My.Resources.a_18
            cmdViewMode9.Image = My.Resources.a_20
            cmdViewMode16.Image = My.Resources.a_26
            cmdViewModeFull.Image = My.Resources.a_27

            cmdScan.Image = My.Resources.a_34
            cmdPrev.Image = My.Resources.a_38
            cmdNext.Image = My.Resources.a_40

            cmdSnapshot.Image = My.Resources._001_a
            cmdRecord.Image = My.Resources._002_a
            cmdAudio.Image = My.Resources._004_a
            cmdTalk.Image = My.Resources._005_a

            lvAllCameraStatus.Enabled = True
            Me.MinimizeBox = True
        Else
            If SysInfo.SettingMode Then
                cmdSetting.Image = My.Resources.d_3
            Else
                cmdSetting.Image = My.Resources.e_3
            End If

            cmdPlay.Image = My.Resources.e_5

            If SysInfo.LockMode Then
                cmdLock.Image = My.Resources.d_7
            Else
                cmdLock.Image = My.Resources.e_7
            End If

            cmdAllRecord.Image = My.Resources.e_9
            cmdViewMode1.Image = My.Resources.e_16
            cmdViewMode4.Image = My.Resources.e_18
            cmdViewMode9.Image = My.Resources.e_20
            cmdViewMode16.Image = My.Resources.e_26
            cmdViewModeFull.Image = My.Resources.e_27

            cmdScan.Image = My.Resources.e_34
            cmdPrev.Image = My.Resources.e_38
            cmdNext.Image = My.Resources.e_40

            cmdSnapshot.Image = My.Resources._001_e
            cmdRecord.Image = My.Resources._002_e
            cmdAudio.Image = My.Resources._004_e
            cmdTalk.Image = My.Resources._005_e

            lvAllCameraStatus.Enabled = False

            If SysInfo.LockMode Then
                Me.MinimizeBox = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both branches set the same a_ images on the upper buttons. Only snapshot, record, audio and
    ''' talk differ, getting _a images for True and _e images for False. The camera list and the
    ''' minimize box are not changed.
    ''' </summary>
    Private Sub EmptyCameraMode(bOnOff As Boolean)
        If bOnOff Then
            cmdSetting.Image = My.Resources.a_3
            cmdPlay.Image = My.Resources.a_5
            cmdLock.Image = My.Resources.a_7
            cmdAllRecord.Image = My.Resources.a_9
            cmdViewMode1.Image = My.Resources.a_16
            cmdViewMode4.Image = My.Resources.a_18
            cmdViewMode9.Image = My.Resources.a_20
            cmdViewMode16.Image = My.Resources.a_26
            cmdViewModeFull.Image = My.Resources.a_27

            cmdScan.Image = My.Resources.a_34
            cmdPrev.Image = My.Resources.a_38
            cmdNext.Image = My.Resources.a_40

            cmdSnapshot.Image = My.Resources._001_a
            cmdRecord.Image = My.Resources._002_a
            cmdAudio.Image = My.Resources._004_a
            cmdTalk.Image = My.Resources._005_a
        Else
            cmdSetting.Image = My.Resources.a_3
            cmdPlay.Image = My.Resources.a_5
            cmdLock.Image = My.Resources.a_7
            cmdAllRecord.Image = My.Resources.a_9
            cmdViewMode1.Image = My.Resources.a_16
            cmdViewMode4.Image = My.Resources.a_18
            cmdViewMode9.Image = My.Resources.a_20
            cmdViewMode16.Image = My.Resources.a_26
            cmdViewModeFull.Image = My.Resources.a_27

            cmdScan.Image = My.Resources.a_34
            cmdPrev.Image = My.Resources.a_38
            cmdNext.Image = My.Resources.a_40

            cmdSnapshot.Image = My.Resources._001_e
            cmdRecord.Image = My.Resources._002_e
            cmdAudio.Image = My.Resources._004_e
            cmdTalk.Image = My.Resources._005_e
        End If
    End Sub

    ''' <summary>
    ''' Does nothing in setting or lock mode. In one-view mode it steps back one position and wraps,
    ''' so with 5 cameras position 0 goes to 4. In four-view mode it moves to the first position of
    ''' the previous page of four. From the first page it goes to the last page, which is 4 for 5 to
    ''' 8 cameras, 8 for 9 to 12 and 12 for 13 to 16. In nine-view mode pages start at 0 and 9. A
    ''' position or count beyond these cases leaves Index unchanged.
    ''' </summary>
    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        Dim Index As Integer

        If Not SysInfo.SettingMode And Not SysInfo.LockMode Then
            Select Case SysInfo.ViewMode
                Case ViewMode.OneView
                    If SysInfo.CamCount > 1 Then
                        SysInfo.LastActiveCam = SysInfo.ActiveCam
                        Index = CamInfo(SysInfo.ActiveCam).Index
                        Index -= 1
                        If Index < 0 Then
                            Index = SysInfo.CamCount - 1
                        End If
                        SysInfo.ActiveCam = m_iCamNo(Index)

                        ChangeViewMode(SysInfo.ViewMode)
                    End If
                Case ViewMode.FourView
                    If SysInfo.CamCount > 4 Then
                        SysInfo.LastActiveCam = SysInfo.ActiveCam
                        Index = CamInfo(SysInfo.ActiveCam).Index
                        Select Case Index
                            Case Is < 4
                                Select Case SysInfo.CamCount
                                    Case Is < 9
                                        Index = 4
                                    Case Is < 13
                                        Index = 8
                                    Case Is < 17
                                        Index = 12
                                End Select
                            Case Is < 8
                                Index = 0
                            Case Is < 12
                                Index = 4
                            Case Is < 16
                                Index = 8
                        End Select
                        SysInfo.ActiveCam = m_iCamNo(Index)

                        ChangeViewMode(SysInfo.ViewMode)
                    End If

                Case ViewMode.NineView
                    If SysInfo.CamCount > 9 Then
                        SysInfo.LastActiveCam = SysInfo.ActiveCam
                        Index = CamInfo(SysInfo.ActiveCam).Index

                        Select Case Index
                            Case Is < 9
                                Index = 9
                            Case Is < 16
                                Index = 0
                        End Select

                        SysInfo.ActiveCam = m_iCamNo(Index)

                        ChangeViewMode(SysInfo.ViewMode)
                    End If
            End Select

            ' If the row is not already selected, selecting it raises
            ' lvAllCameraStatus_ItemSelectionChanged, which makes the row's camera active and
            ' calls HnadleActiveCamChange.
            If SysInfo.ActiveCam <> SysInfo.LastActiveCam Then
                lvAllCameraStatus.Items(CamInfo(SysInfo.ActiveCam).Index).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Prev button shows d_38 while pressed, c_38 on hover and a_38 after the mouse leaves or
    ''' is released. While SettingMode or LockMode is on, all of these show e_38.
    ''' </summary>
    Private Sub cmdPrev_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles cmdPrev.MouseDown
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPrev.Image = My.Resources.e_38
        Else
            cmdPrev.Image = My.Resources.d_38
        End If
    End Sub

    Private Sub cmdPrev_MouseHover(sender As System.Object, e As System.EventArgs) Handles cmdPrev.MouseHover
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPrev.Image = My.Resources.e_38
        Else
            cmdPrev.Image = My.Resources.c_38
        End If
    End Sub

    Private Sub cmdPrev_MouseLeave(sender As System.Object, e As System.EventArgs) Handles cmdPrev.MouseLeave
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPrev.Image = My.Resources.e_38
        Else
            cmdPrev.Image = My.Resources.a_38
        End If
    End Sub

    Private Sub cmdPrev_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles cmdPrev.MouseUp
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPrev.Image = My.Resources.e_38
        Else
            cmdPrev.Image = My.Resources.a_38
        End If
    End Sub

End Class
End Namespace
