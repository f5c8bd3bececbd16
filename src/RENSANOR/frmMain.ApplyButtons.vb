' Apply-button and selection handlers for the main form's settings panels, plus the routines that
' swap toolbar images between two looks. The handlers read form controls into the shared SysInfo,
' Cam and CamInfo state. Settings are then persisted through WriteMainSettingFile. m_iCamNo maps a
' position in the camera lists and combos to the camera index used by every per-camera array. The
' schedule arrays are flat and split by camera with fixed strides: five date slots per camera, and
' 48 × 7 day slots per camera.
Option Strict Off
Option Explicit On
Imports AxACTIVESKINLib
Imports AxULVIEWACTIVEXLib
Imports AxSEARCHDEVICELib
Imports System.IO.Ports
Imports System.IO
Imports Microsoft.Win32
Imports System.Net.Sockets
Imports Microsoft.VisualBasic.Devices
Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the recording panel. The record path must already exist and the space check must
    ''' pass. After that the file size and recycle size are stored, each configured camera gets its
    ''' folders, recycle flags and status text are refreshed, settings are written, and the
    ''' free-space label is updated.
    ''' </summary>
    Private Sub btnApplyRecording_Click(sender As System.Object, e As System.EventArgs)
        Dim I As Integer, J As Integer, CamPath1 As String, CamPath2 As String
        Dim oDriveInfo As DriveInfo, sRecordPath As String, strTemp As String
        Dim nDriveSize As Decimal
        Dim iFileSize As Integer, iRecycleSize As Integer


        ' A missing directory ends the handler before anything is stored. This check also rejects
        ' an empty path, so the Substring below always has at least one character.
        If My.Computer.FileSystem.DirectoryExists(lblRecordPath.Text) = True Then
            SysInfo.RecordPath = lblRecordPath.Text
        Else
            MsgBox(m_sMessage(21), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' SysInfo.RecordPath has already been set at this point. On failure only the spinner is
        ' reverted to the stored RecycleSize, and its text is selected so the user can type over
        ' it.
        If CheckTotalRecordSpace(SysInfo.CamCount, nudRecycleSize.Value) = False Then
            MsgBox(m_sMessage(14), MsgBoxStyle.Exclamation)
            nudRecycleSize.Value = SysInfo.RecycleSize
            nudRecycleSize.Select(0, nudRecycleSize.Value.ToString.Length)
            nudRecycleSize.Focus()
            Exit Sub
        End If

        ' With no selection the combo is reset to its first entry, but SysInfo.FileSize keeps its
        ' previous value.
        If cboFileSize.SelectedIndex > -1 Then
            SysInfo.FileSize = cboFileSize.SelectedItem
        Else
            cboFileSize.SelectedIndex = 0
        End If

        SysInfo.RecycleSize = nudRecycleSize.Value

        strTemp = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)

        If strTemp <> "\" Then
            strTemp = SysInfo.RecordPath & "\"
        Else
            strTemp = SysInfo.RecordPath
        End If

        sRecordPath = Mid(strTemp, 1, strTemp.Length - 1)
        ' If the main root record path is NOT exist, then create it
        If My.Computer.FileSystem.DirectoryExists(sRecordPath) = False Then
            My.Computer.FileSystem.CreateDirectory(sRecordPath)
        End If

        ' Each camera position gets two folders named from the camera's host and port. For
        ' example, host cam1 and port 8080 give "D:\Rec\cam1_8080\NormalRecordingFile" and
        ' "...\MotionRecordingFile".
        For I = 0 To SysInfo.CamCount - 1
            ' Setup the cam record path as "RecordPath\Remote Host_RemotePort\NormalRecordingFile".
            CamPath1 = sRecordPath & "\" & Cam(m_iCamNo(I)).RemoteHost & "_" & _
                       Cam(m_iCamNo(I)).RemotePort.ToString & "\NormalRecordingFile"

            ' If cam record path is NOT exist, then create it.
            If My.Computer.FileSystem.DirectoryExists(CamPath1) = False Then
                My.Computer.FileSystem.CreateDirectory(CamPath1)
            End If

            CamPath2 = sRecordPath & "\" & Cam(m_iCamNo(I)).RemoteHost & "_" & _
                       Cam(m_iCamNo(I)).RemotePort.ToString & "\MotionRecordingFile"

            ' If cam record path is not exist, then create it.
            If My.Computer.FileSystem.DirectoryExists(CamPath2) = False Then
                My.Computer.FileSystem.CreateDirectory(CamPath2)
            End If

            ' The camera objects receive the new paths and file size here, so they follow the
            ' paths computed above rather than the stored SysInfo values.
            Cam(m_iCamNo(I)).RecordPath = CamPath1
            Cam(m_iCamNo(I)).MotionRecordPath = CamPath2
            Cam(m_iCamNo(I)).RecFileSize = SysInfo.FileSize

            ' Only positions 0 to 15 have a matching recycle checkbox. A camera at a higher
            ' position keeps its existing EnableRecycle value.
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

            ' The Recycle status is shown only for an assigned camera that is doing normal or
            ' scheduled recording. Motion recording alone leaves the Recycle status untouched.
            If CamInfo(m_iCamNo(I)).IsAssign = True Then
                If CamInfo(m_iCamNo(I)).IsRecord = True Or CamInfo(m_iCamNo(I)).IsScheduleRecord = True Then
                    If CamInfo(m_iCamNo(I)).EnableRecycle = True Then
                        PutStatusText(I, "Recycle", "On")
                    Else
                        PutStatusText(I, "Recycle", "Off")
                    End If
                End If
            End If

            ' Record shows Off only when all three recording flags are False.
            If CamInfo(m_iCamNo(I)).IsRecord = False And CamInfo(m_iCamNo(I)).IsScheduleRecord = False And CamInfo(m_iCamNo(I)).IsMotionRecord = False Then
                PutStatusText(I, "Record", "Off")
            End If
        Next

        ' Written after every in-memory field above has been updated, so the file reflects the
        ' whole panel.
        Call WriteMainSettingFile()

        ' The drive is taken from the record path. Integer division by 1048576 turns bytes into
        ' MB; for example, 5368709120 bytes becomes 5120. Str puts a leading space before positive
        ' numbers.
        oDriveInfo = My.Computer.FileSystem.GetDriveInfo(SysInfo.RecordPath)
        lblFreeSpace.Text = Str(oDriveInfo.AvailableFreeSpace \ 1048576) & "  MB"

    End Sub

    ''' <summary>
    ''' Selecting a row stops the tmrList cycle if it was running and stops music file 0. Outside
    ''' scan mode it also makes the camera at that row active. Deselecting restarts tmrList unless a
    ''' camera reset is under way.
    ''' </summary>
    Private Sub lvAllCameraStatus_ItemSelectionChanged(sender As System.Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvAllCameraStatus.ItemSelectionChanged
        If lvAllCameraStatus.Items.Count > 0 Then
            If e.IsSelected = True Then
                ' bPoint records that tmrList was started by a deselect. Moving to another row
                ' raises a deselect and then a select, so the timer is re-enabled and immediately
                ' stopped again.
                If bPoint = True Then
                    tmrList.Enabled = False
                    bPoint = False
                End If
                Call StopMusicFile(0)
                ' Disallow selection of cam status in scan mode.
                If SysInfo.ScanMode = False Then
                    SysInfo.ActiveCam = m_iCamNo(e.ItemIndex)
                    Call HandleActiveCamChange(SysInfo.ActiveCam, 1)
                End If
            Else
                If m_bCameraReset = False Then
                    bPoint = True
                    tmrList.Enabled = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' The proxy host, port and bypass fields are editable only while the proxy checkbox is ticked.
    ''' </summary>
    Private Sub chkEnableProxy_CheckedChanged(sender As System.Object, e As System.EventArgs)
        If chkEnableProxy.Checked = True Then
            txtProxyServer.Enabled = True
            txtProxyPort.Enabled = True
            chkBypassProxy.Enabled = True
        Else
            txtProxyServer.Enabled = False
            txtProxyPort.Enabled = False
            chkBypassProxy.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' When the proxy is disabled, only the flag is cleared; the earlier host, port and bypass
    ''' values stay in SysInfo and are written out. The host text is stored without validation.
    ''' </summary>
    Private Sub btnApplyProxy_Click(sender As System.Object, e As System.EventArgs)
        If chkEnableProxy.Checked = True Then
            ' An empty or non-numeric port is refused before anything is stored, since CLng would
            ' throw on it.
            If Not IsNumeric(Trim(txtProxyPort.Text)) Then
                MsgBox("Invalid port value !!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            SysInfo.EnableProxyServer = True
            SysInfo.ProxyServerHost = Trim(txtProxyServer.Text)
            ' IsNumeric also accepts decimals, which CLng rounds; for example, "8080.4" is stored
            ' as 8080.
            SysInfo.ProxyServerPort = CLng(Trim(txtProxyPort.Text))
            SysInfo.BypassLocalIP = chkBypassProxy.Checked
        Else
            SysInfo.EnableProxyServer = False
        End If

        Call WriteMainSettingFile()
    End Sub


    ''' <summary>
    ''' Removes only the first selected row, then renumbers the first column. For example, deleting
    ''' row 2 of rows 1, 2, 3 leaves 1, 2.
    ''' </summary>
    Private Sub BtnDelDateSchedule_Click(sender As System.Object, e As System.EventArgs)
        Dim I As Integer, J As Integer
        If lvDatesSchedule.Items.Count > 0 Then
            If lvDatesSchedule.SelectedItems.Count > 0 Then
                J = lvDatesSchedule.SelectedItems(0).Index
                lvDatesSchedule.Items.RemoveAt(J)
                For I = 0 To lvDatesSchedule.Items.Count - 1
                    lvDatesSchedule.Items(I).Text = Trim(Str(I + 1))
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the schedule of the camera chosen in cboSchedule. tmrSchedule is off while the
    ''' arrays are rewritten. Only the visible tab is saved: either all date ranges, or just the
    ''' currently selected day of the weekly grid.
    ''' </summary>
    Private Sub btnApplySchedule_Click(sender As System.Object, e As System.EventArgs)
        Dim I As Integer, J As Integer
        Dim sStartDate, sEndDate As Date

        ' Any exception is caught, shown, and the Catch re-enables tmrSchedule and restores the
        ' arrow cursor, as the end of the Try does.
        Try
            If cboSchedule.SelectedIndex > -1 Then
                I = cboSchedule.SelectedIndex

                tmrSchedule.Enabled = False
                Me.Cursor = Cursors.WaitCursor
                Call Sleep(1000)

                ' A scheduled recording already running for this camera is stopped and flagged off
                ' before its schedule changes.
                If CamInfo(m_iCamNo(I)).IsScheduleRecord = True Then
                    Cam(m_iCamNo(I)).StopRecord()
                    PutStatusText(I, "Record", "Off")
                    CamInfo(m_iCamNo(I)).IsScheduleRecord = False
                End If

                If tabSchedule.SelectedIndex = 0 Then
                    ' The row count is stored first. cboSchedule_SelectedIndexChanged uses it
                    ' later to decide how many date slots to show.
                    m_iTotalDatesSch(m_iCamNo(I)) = lvDatesSchedule.Items.Count
                    If lvDatesSchedule.Items.Count > 0 Then
                        For J = 0 To lvDatesSchedule.Items.Count - 1
                            ' Cell text is converted to Date here. Text that does not parse as a
                            ' date throws InvalidCastException, which the Catch below shows.
                            sStartDate = Trim(lvDatesSchedule.Items(J).SubItems(1).Text)
                            sEndDate = Trim(lvDatesSchedule.Items(J).SubItems(2).Text)
                            ' The slot index is J + 5 × camera number. For example, camera 2, row
                            ' 0 writes index 10.
                            m_dStartDate(J + (5 * m_iCamNo(I))) = sStartDate
                            m_dStopDate(J + (5 * m_iCamNo(I))) = sEndDate
                        Next
                    End If
                Else
                    ' The index is camera × 336 + day tab × 48 + row. For example, camera 1, day
                    ' tab 2, row 5 writes index 437. The days list view must hold at least 48
                    ' items.
                    For J = 0 To 47
                        m_bDaysSch(((m_iCamNo(I) * 48 * 7) + (tabDaysSchedule.SelectedIndex * 48)) + J) = lvDaysSchedule.Items(J).Checked
                    Next
                End If

                ' The timer and cursor are only touched inside this branch, so with no camera
                ' selected the handler changes nothing.
                tmrSchedule.Enabled = True
                Me.Cursor = Cursors.Arrow
            End If

        Catch ex As Exception
            tmrSchedule.Enabled = True
            Me.Cursor = Cursors.Arrow
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the date list for the chosen camera from the flat arrays and switches to the date
    ''' tab. Rows are numbered from 1, and the date columns use Date.ToString. These are the same
    ''' strings btnApplySchedule_Click converts back to dates.
    ''' </summary>
    Private Sub cboSchedule_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        Dim I As Integer, J As Integer, nCamNo As Integer

        If SysInfo.CamCount > 0 Then
            tabSchedule.SelectedIndex = 0
            nCamNo = cboSchedule.SelectedIndex
            If nCamNo > -1 Then
                lvDatesSchedule.Items.Clear()
                ' A camera with a zero count shows an empty list, because the list is cleared
                ' first.
                If m_iTotalDatesSch(m_iCamNo(nCamNo)) > 0 Then
                    For I = 0 To m_iTotalDatesSch(m_iCamNo(nCamNo)) - 1
                        lvDatesSchedule.Items.Add(Trim(I + 1))
                        lvDatesSchedule.Items(lvDatesSchedule.Items.Count - 1).SubItems.Add(m_dStartDate(I + (5 * m_iCamNo(cboSchedule.SelectedIndex))).ToString)
                        lvDatesSchedule.Items(lvDatesSchedule.Items.Count - 1).SubItems.Add(m_dStopDate(I + (5 * m_iCamNo(cboSchedule.SelectedIndex))).ToString)
                    Next
                End If
            End If
        End If

    End Sub

    ' Set toolbar buttons image to simulate that they are enable / disable.
    Private Sub LockButton(bOnOff As Boolean)

        ' True sets each button's image from the current mode flags. False sets a fixed alternate
        ' image for every listed button, and for some of them still chooses by setting, lock or
        ' all-record mode.
        If bOnOff = True Then
            If SysInfo.SettingMode = True Then
                cmdSetting.Image = My.Resources.c_3
            Else
                cmdSetting.Image = My.Resources.a_3
            End If
            cmdPlay.Image = My.Resources.a_5 ' Play is always enable

            If SysInfo.LockMode = True Then
                cmdLock.Image = My.Resources.c_7
            Else
                cmdLock.Image = My.Resources.a_7
            End If

            If SysInfo.IsAllRecord = True Then
                cmdAllRecord.Image = My.Resources.b1_9
            Else
                cmdAllRecord.Image = My.Resources.a_9
            End If

            ' VB's And evaluates both sides, so CamInfo(SysInfo.ActiveCam) is read even when
            ' CamCount is 0.
            If CamInfo(SysInfo.ActiveCam).IsAssign = True And SysInfo.CamCount > 0 Then
                If CamInfo(SysInfo.ActiveCam).IsRecord = True Then
                    cmdRecord.Image = My.Resources._002_b
                Else
                    cmdRecord.Image = My.Resources._002_a
                End If
            Else
                cmdRecord.Image = My.Resources._002_a
            End If


            cmdViewMode1.Image = My.Resources.a_16
            cmdViewMode4.Image = My.Resources.a_18
            cmdViewMode9.Image = My.Resources.a_20
            cmdViewMode16.Image = My.Resources.a_26
            cmdViewModeFull.Image = My.Resources.a_27
            cmdScan.Image = My.Resources.a_34
            cmdPrev.Image = My.Resources.a_38
            cmdNext.Image = My.Resources.a_40
            cmdSnapshot.Image = My.Resources._001_a
            cmdAudio.Image = My.Resources._004_a
            cmdTalk.Image = My.Resources._005_a

            ' The pan/tilt and trigger-out images change only outside setting mode and with an
            ' assigned active camera. Otherwise they keep whatever image they had. Pan/tilt images
            ' also stay unchanged when SupportPT is False.
            If SysInfo.SettingMode = False And SysInfo.CamCount > 0 And CamInfo(SysInfo.ActiveCam).IsAssign = True Then
                If CamInfo(SysInfo.ActiveCam).SupportPT = True Then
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
                End If

                If CamInfo(SysInfo.ActiveCam).SupportTriggerOut = True Then
                    If CamInfo(SysInfo.ActiveCam).TriggerOut = False Then
                        cmdTriggerOut.Image = My.Resources._003_a
                    Else
                        cmdTriggerOut.Image = My.Resources._003_b
                    End If
                Else
                    cmdTriggerOut.Image = My.Resources._003_e
                End If
            End If
            ' This branch always re-enables the status list and the minimize box that the other
            ' branch may have turned off.
            lvAllCameraStatus.Enabled = True

            ' End of the setting used when in a working mode
            Me.MinimizeBox = True

        Else
            ' Every button, including pan/tilt and trigger-out, gets its alternate image whatever
            ' the active camera's capabilities.
            If SysInfo.SettingMode = True Then
                cmdSetting.Image = My.Resources.d_3
            Else
                cmdSetting.Image = My.Resources.e_3
            End If

            cmdPlay.Image = My.Resources.e_5

            If SysInfo.LockMode = True Then
                cmdLock.Image = My.Resources.d_7
            Else
                cmdLock.Image = My.Resources.e_7
            End If

            If SysInfo.IsAllRecord = True Then
                cmdAllRecord.Image = My.Resources.e1_9
            Else
                cmdAllRecord.Image = My.Resources.e_9
            End If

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

            ' The status list is disabled in this state. The minimize box is removed only in lock
            ' mode.
            lvAllCameraStatus.Enabled = False
            If SysInfo.LockMode = True Then
                Me.MinimizeBox = False
            End If

        End If
    End Sub


    ' To set the bOnOff to true if there is no camera available in the server
    Private Sub EmptyCameraMode(bOnOff As Boolean)

        ' Both branches give the first twelve buttons the same images. Only snapshot, record,
        ' audio and talk differ between True and False. The pan/tilt and trigger-out images are
        ' not touched by either branch.
        If bOnOff = True Then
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


End Class
End Namespace
