' Handles the main form's toolbar buttons for recording, trigger output and audio listening, a
' clock tick, and the profile save, save-as and load actions, plus a few settings-page handlers.
' Button handlers read the shared SysInfo and the active camera's CamInfo entry to pick an image
' or toggle a flag, and some also drive the matching Cam object. Loading a profile first validates
' the file, then stops and clears every camera slot and resets the schedule arrays. It then reads
' the file and pushes each camera's settings into its Cam object before starting playback, so
' PutSettingToCamera runs only after ReadCameraSettingFile has filled CamInfo.
Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blocking sleep in milliseconds from kernel32; called on the UI thread, it freezes the form
    ''' for the whole wait.
    ''' </summary>
    Private Declare Ansi Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' Hover image: the disabled image when settings mode or lock mode is on or no camera is
    ''' counted, otherwise one image for a recording active camera and another for an idle one. VB's
    ''' Or evaluates every operand, so SysInfo.ActiveCam must index a valid CamInfo entry even when
    ''' CamCount is zero; the same holds for every handler here.
    ''' </summary>
    Private Sub cmdRecord_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecord.MouseHover
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Then
            cmdRecord.Image = My.Resources._002_e
        Else
            If CamInfo(SysInfo.ActiveCam).IsRecord Then
                cmdRecord.Image = My.Resources._002_d
            Else
                cmdRecord.Image = My.Resources._002_c
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the resting image on leave, using a different pair (_002_b recording, _002_a idle)
    ''' from the hover pair, so the image shows whether the pointer is over the button.
    ''' </summary>
    Private Sub cmdRecord_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRecord.MouseLeave
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Then
            cmdRecord.Image = My.Resources._002_e
        Else
            If CamInfo(SysInfo.ActiveCam).IsRecord Then
                cmdRecord.Image = My.Resources._002_b
            Else
                cmdRecord.Image = My.Resources._002_a
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only re-applies the disabled image; when the button is available it keeps whatever image
    ''' hover set.
    ''' </summary>
    Private Sub cmdRecord_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRecord.MouseUp

        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Then
            cmdRecord.Image = My.Resources._002_e
        Else

        End If

    End Sub

    ''' <summary>
    ''' Toggles the active camera's trigger output when the button is available and the camera is
    ''' assigned and supports it. The test uses And, so every operand is evaluated.
    ''' </summary>
    Private Sub cmdTriggerOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTriggerOut.Click

        If Not SysInfo.SettingMode And Not SysInfo.LockMode And SysInfo.CamCount > 0 And CamInfo(SysInfo.ActiveCam).IsAssign And CamInfo(SysInfo.ActiveCam).SupportTriggerOut Then
            If CamInfo(SysInfo.ActiveCam).TriggerOut Then
                ' Sends the GPIO update through the camera's GetCGICmd; the returned text is not
                ' inspected, so the cached TriggerOut flag tracks the last request sent rather
                ' than a confirmed state.
                Dim a As String = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")
                CamInfo(SysInfo.ActiveCam).TriggerOut = False
            Else
                Dim a As String = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                CamInfo(SysInfo.ActiveCam).TriggerOut = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pressing shows the disabled image when trigger output is unavailable, otherwise _003_d
    ''' whichever state TriggerOut is in.
    ''' </summary>
    Private Sub cmdTriggerOut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTriggerOut.MouseDown
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or Not CamInfo(SysInfo.ActiveCam).IsAssign Or Not CamInfo(SysInfo.ActiveCam).SupportTriggerOut Then
            cmdTriggerOut.Image = My.Resources._003_e
        Else
            If CamInfo(SysInfo.ActiveCam).TriggerOut Then
                cmdTriggerOut.Image = My.Resources._003_d
            Else
                cmdTriggerOut.Image = My.Resources._003_d
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds two conditions to the record button's test: the active camera must be assigned and
    ''' support trigger output, else the disabled image is shown.
    ''' </summary>
    Private Sub cmdTriggerOut_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTriggerOut.MouseHover

        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or Not CamInfo(SysInfo.ActiveCam).IsAssign Or Not CamInfo(SysInfo.ActiveCam).SupportTriggerOut Then
            cmdTriggerOut.Image = My.Resources._003_e
        Else
            If CamInfo(SysInfo.ActiveCam).TriggerOut Then
                cmdTriggerOut.Image = My.Resources._003_d
            Else
                cmdTriggerOut.Image = My.Resources._003_c
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resting pair is _003_b when the output is on and _003_a when off, mirroring the hover pair
    ''' _003_d and _003_c.
    ''' </summary>
    Private Sub cmdTriggerOut_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTriggerOut.MouseLeave
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or Not CamInfo(SysInfo.ActiveCam).IsAssign Or Not CamInfo(SysInfo.ActiveCam).SupportTriggerOut Then
            cmdTriggerOut.Image = My.Resources._003_e
        Else
            If CamInfo(SysInfo.ActiveCam).TriggerOut Then
                cmdTriggerOut.Image = My.Resources._003_b
            Else
                cmdTriggerOut.Image = My.Resources._003_a
            End If
        End If
    End Sub

    ''' <summary>
    ''' After release the pointer is still over the button, so the hover pair is shown again.
    ''' </summary>
    Private Sub cmdTriggerOut_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTriggerOut.MouseUp
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or Not CamInfo(SysInfo.ActiveCam).IsAssign Or Not CamInfo(SysInfo.ActiveCam).SupportTriggerOut Then
            cmdTriggerOut.Image = My.Resources._003_e
        Else
            If CamInfo(SysInfo.ActiveCam).TriggerOut Then
                cmdTriggerOut.Image = My.Resources._003_d
            Else
                cmdTriggerOut.Image = My.Resources._003_c
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles listening only when audio is enabled and listening supported for the active camera,
    ''' the form is in neither settings nor lock mode, at least one camera exists and the active
    ''' camera is assigned; any failed check does nothing.
    ''' </summary>
    Private Sub cmdAudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAudio.Click
        If CamInfo(SysInfo.ActiveCam).Audio Then
            If CamInfo(SysInfo.ActiveCam).SupportListen Then
                If Not SysInfo.SettingMode And Not SysInfo.LockMode Then
                    If SysInfo.CamCount > 0 Then
                        If CamInfo(SysInfo.ActiveCam).IsAssign Then
                            If CamInfo(SysInfo.ActiveCam).IsListen Then
                                ' IsListen and the Cam object's FocusCamera are always changed
                                ' together, and the image set matches the hover pair because the
                                ' pointer is over the button when it is clicked.
                                CamInfo(SysInfo.ActiveCam).IsListen = False
                                Cam(SysInfo.ActiveCam).FocusCamera = False
                                cmdAudio.Image = My.Resources._004_c
                            Else
                                CamInfo(SysInfo.ActiveCam).IsListen = True
                                Cam(SysInfo.ActiveCam).FocusCamera = True
                                cmdAudio.Image = My.Resources._004_d
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub cmdAudio_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAudio.EnabledChanged

    End Sub

    Private Sub cmdAudio_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAudio.MouseDown
        ' Audio image handlers do nothing for a camera without audio or listen support, leaving
        ' the previous image in place.
        If CamInfo(SysInfo.ActiveCam).SupportListen And CamInfo(SysInfo.ActiveCam).Audio Then
            If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Then
                cmdAudio.Image = My.Resources._004_e
            End If
        End If

    End Sub

    Private Sub cmdAudio_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAudio.MouseHover
        If CamInfo(SysInfo.ActiveCam).SupportListen And CamInfo(SysInfo.ActiveCam).Audio Then
            If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Then
                cmdAudio.Image = My.Resources._004_e
            Else
                ' The listening image is shown only when the camera is assigned as well as
                ' listening.
                If CamInfo(SysInfo.ActiveCam).IsAssign And CamInfo(SysInfo.ActiveCam).IsListen Then
                    cmdAudio.Image = My.Resources._004_d
                Else
                    cmdAudio.Image = My.Resources._004_c
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resting pair _004_b and _004_a mirrors the hover pair _004_d and _004_c.
    ''' </summary>
    Private Sub cmdAudio_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAudio.MouseLeave
        If CamInfo(SysInfo.ActiveCam).SupportListen And CamInfo(SysInfo.ActiveCam).Audio Then
            If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Then
                cmdAudio.Image = My.Resources._004_e
            Else
                If CamInfo(SysInfo.ActiveCam).IsAssign And CamInfo(SysInfo.ActiveCam).IsListen Then
                    cmdAudio.Image = My.Resources._004_b
                Else
                    cmdAudio.Image = My.Resources._004_a
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Like press, release only forces the disabled image; otherwise the image set by Click stays.
    ''' </summary>
    Private Sub cmdAudio_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAudio.MouseUp
        If CamInfo(SysInfo.ActiveCam).SupportListen And CamInfo(SysInfo.ActiveCam).Audio Then
            If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Then
                cmdAudio.Image = My.Resources._004_e
            End If
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the clock label and clears the all-record state once no assigned camera is still
    ''' recording. Cameras are visited through m_iCamNo, which maps list position to a CamInfo
    ''' index, and the loop stops at the first recording camera. With CamCount 0 the loop never
    ''' runs, so IsAllRecord is reset.
    ''' </summary>
    Private Sub tmrTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        lblTime.Text = Now()
        Dim bRecord As Boolean = False

        If SysInfo.IsAllRecord Then
            For iCamID As Integer = 0 To SysInfo.CamCount - 1
                If CamInfo(m_iCamNo(iCamID)).IsAssign Then
                    If CamInfo(m_iCamNo(iCamID)).IsRecord Then
                        bRecord = True
                        Exit For
                    End If
                End If
            Next
            If Not bRecord Then
                SysInfo.IsAllRecord = False
                cmdAllRecord.Image = My.Resources.a_9
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the current profile without asking for a path.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call WriteCameraSettingFile()
    End Sub

    Private Sub btnSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SaveFileDialog.Filter = "INI File(*.inii)|*.ini"
        SaveFileDialog.FileName = "Temp.ini"
        ' SysInfo.Profile is set before writing and the label after, so a cancelled dialog changes
        ' nothing.
        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SysInfo.Profile = SaveFileDialog.FileName
            Call WriteCameraSettingFile()
            lblProfile.Text = SysInfo.Profile
        End If
    End Sub

    ''' <summary>
    ''' Loads a user-chosen profile, replacing all current cameras and schedules.
    ''' </summary>
    Private Sub btnLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iCam As Integer
        Dim iResult As Integer
        Dim iU As Integer
        Dim [iS] As Integer
        OpenFileDialog.Filter = "INI File(*.ini)|*.ini"
        OpenFileDialog.FileName = "Temp.ini"
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Only -1 lets loading go on; 0, 1 and 2 warn and abort before anything is stopped,
            ' and any other code falls through and loads anyway.
            iResult = TestCameraSettingFile(OpenFileDialog.FileName)
            Select Case iResult
                Case -1

                Case 0
                    MsgBox(m_sMessage(15), MsgBoxStyle.Exclamation)
                    Exit Sub

                Case 1
                    MsgBox(m_sMessage(15), MsgBoxStyle.Exclamation)
                    Exit Sub

                Case 2
                    MsgBox(m_sMessage(16), MsgBoxStyle.Exclamation)
                    Exit Sub

            End Select

            'Stop Camera
            For iCam = 0 To 15
                ' Every slot 0 to 15 is stopped, not just CamCount of them, then the thread waits
                ' one second under a wait cursor before the slots are cleared.
                Call CamStop(iCam)
            Next
            Me.Cursor = Cursors.WaitCursor
            Sleep(1000)
            Me.Cursor = Cursors.Default

            ' Clears each slot and its date-schedule count, then resets the 80 start and stop
            ' dates to now and all 5376 day-schedule flags, so entries the new file does not set
            ' start from these defaults.
            For iCam = 0 To 15
                Call ClearCamera(iCam)
                m_iTotalDatesSch(iCam) = 0

            Next
            For iU = 0 To 79
                m_dStartDate(iU) = Now()
                m_dStopDate(iU) = Now()
            Next
            For [iS] = 0 To 5375

                m_bDaysSch([iS]) = False
            Next
            lvAllCameraStatus.Items.Clear()
            lvCamList.Items.Clear()
            ' The chosen path is stored before ReadCameraSettingFile, which takes no path
            ' argument.
            SysInfo.Profile = OpenFileDialog.FileName
            ' -1 fills the lists and starts cameras; 0 does nothing; 1, 2 and 3 warn. The lists
            ' and cameras were already cleared, so a failed read leaves the form empty.
            iResult = ReadCameraSettingFile()
            Select Case iResult
                Case -1
                    lblProfile.Text = SysInfo.Profile
                    If SysInfo.CamCount > 0 Then
                        For iCam = 0 To SysInfo.CamCount - 1
                            ' Each status row gets seven subitems after the host: name, location,
                            ' a status string, three blanks and a second status string; this order
                            ' must match the list's columns.
                            lvAllCameraStatus.Items.Add(CamInfo(m_iCamNo(iCam)).RemoteHost)
                            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(CamInfo(iCam).Name)
                            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(CamInfo(iCam).Location)
                            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(m_sStatusString(1))
                            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
                            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
                            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
                            If True Then
                                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(m_sStatusString(8))
                            End If

                            lvCamList.Items.Add(CamInfo(m_iCamNo(iCam)).RemoteHost)
                            lvCamList.Items(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(m_iCamNo(iCam)).Name)
                            lvCamList.Items(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(m_iCamNo(iCam)).MacAddress)


                            ' Settings are copied into the Cam object before CamPlay starts it,
                            ' and the 100 ms sleep spaces out successive starts.
                            PutSettingToCamera(iCam)


                            CamPlay(iCam)
                            Sleep(100)
                        Next
                    End If
                Case 0

                Case 1
                    MsgBox(m_sMessage(15), MsgBoxStyle.Exclamation)


                Case 2
                    MsgBox(m_sMessage(16), MsgBoxStyle.Exclamation)


                Case 3
                    MsgBox(m_sMessage(16), MsgBoxStyle.Exclamation)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Copies host, port, credentials, record file size and proxy values from CamInfo and SysInfo
    ''' into the Cam object at the same index. iCam is declared Object, so the indexing is
    ''' late-bound. The proxy address, port and bypass flag are copied while EnableProxyServer is
    ''' set False.
    ''' </summary>
    Private Sub PutSettingToCamera(ByVal iCam As Object)
        Cam(iCam).RemoteHost = CamInfo(iCam).RemoteHost
        Cam(iCam).RemotePort = CamInfo(iCam).Port
        Cam(iCam).RecFileSize = SysInfo.FileSize
        Cam(iCam).EnableProxyServer = False
        Cam(iCam).ProxyServerAddress = SysInfo.ProxyServerHost
        Cam(iCam).ProxyServerPort = SysInfo.ProxyServerPort
        Cam(iCam).BypassLocalIP = SysInfo.BypassLocalIP
        Cam(iCam).UserName = CamInfo(iCam).UserName
        Cam(iCam).Password = CamInfo(iCam).Password
        ' Stream type 0 when the camera supports MPEG-4, else 1; written to both CamInfo and Cam
        ' so the two agree.
        If CamInfo(iCam).SupportMPEG4 Then
            CamInfo(iCam).VideoStreamType = 0
            Cam(iCam).VideoStreamType = 0
        Else
            CamInfo(iCam).VideoStreamType = 1
            Cam(iCam).VideoStreamType = 1
        End If
    End Sub

    ''' <summary>
    ''' Shows the settings page whose caption equals the selected node's text. Most captions come
    ''' from m_sNodeString while a few are fixed literals; the first matching Case wins and
    ''' unmatched text shows nothing new.
    ''' </summary>
    Private Sub tvSetting_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Dim sNode As String
        sNode = (e.Node.Text)

        Select Case sNode
            Case m_sNodeString(0)
                Call PageOfCameraList()

            Case m_sNodeString(2)
                Call PageOfRecord()
            Case "Tools"
                Call PageOfTools()
            Case m_sNodeString(7)
                Call PageOfOther()

            Case m_sNodeString(8)
                Call PageOfAbout()

            Case "Proxy Server Configuration" '//Set Proxy Server
                Call PageOfProxyServer()

            Case m_sNodeString(4)
                Call PageOfMotion()

            Case m_sNodeString(5)
                Call PageOfEmail()

            Case "SMS Configuration"
                Call PageOfSMS()

            Case m_sNodeString(3)
                Call PageOfSchedule()

            Case m_sNodeString(6)
                Call PageOfAccount()

            Case "Audio"
                Call PageOfAudio()
            Case m_sNodeString(1)
                Call PageOfCameraConfig()


        End Select
    End Sub

    ''' <summary>
    ''' Limits the dates schedule to five rows; otherwise opens the add dialog and adds a row only
    ''' if m_bAddNewDatesSchedule is set afterwards. The flag is cleared first so a cancelled dialog
    ''' adds nothing.
    ''' </summary>
    Private Sub BtnAddDateSchedule_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If lvDatesSchedule.Items.Count < 5 Then
            m_bAddNewDatesSchedule = False
            frmAddDateSchedule.ShowDialog()
            Dim sStartTime, sStopTime As String
            If m_bAddNewDatesSchedule Then
                ' Row number is the count plus one; Str puts a leading space before non-negative
                ' numbers, hence Trim.
                lvDatesSchedule.Items.Add(Trim(Str(lvDatesSchedule.Items.Count + 1)))
                ' Pads hour and minute to two digits: hour 7 and minute 5 give "07" and "05",
                ' joined as "07:05:00" after the date. sStopTime holds the minute in both halves.
                ' CDate parses with the current culture and throws if the text is not a valid
                ' date.
                If m_iNewStartHour > 9 Then
                    sStartTime = Trim(Str(m_iNewStartHour))
                Else
                    sStartTime = "0" & Trim(Str(m_iNewStartHour))
                End If
                If m_iNewStartMinute > 9 Then
                    sStopTime = Trim(Str(m_iNewStartMinute))
                Else
                    sStopTime = "0" & Trim(Str(m_iNewStartMinute))
                End If
                Dim dST As Date = CDate(m_dNewStartDate & " " & sStartTime & ":" & sStopTime & ":00")
                lvDatesSchedule.Items(lvDatesSchedule.Items.Count - 1).SubItems.Add(dST.ToString)
                ' Same padding for the stop time, e.g. 18 and 30 give "18:30:00".
                If m_iNewStopHour > 9 Then
                    sStartTime = Trim(Str(m_iNewStopHour))
                Else
                    sStartTime = "0" & Trim(Str(m_iNewStopHour))
                End If
                If m_iNewStopMinute > 9 Then
                    sStopTime = Trim(Str(m_iNewStopMinute))
                Else
                    sStopTime = "0" & Trim(Str(m_iNewStopMinute))
                End If
                Dim dEt As Date = CDate(m_dNewStopDate & " " & sStartTime & ":" & sStopTime & ":00")
                lvDatesSchedule.Items(lvDatesSchedule.Items.Count - 1).SubItems.Add(dEt.ToString)
            End If
        Else
            MsgBox(m_sMessage(17), MsgBoxStyle.Exclamation, My.Application.Info.Title)
        End If
    End Sub

    ''' <summary>
    ''' Starts the folder picker at the application folder, then shows the chosen path and its
    ''' drive's free space.
    ''' </summary>
    Private Sub btnRecodPathBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        FolderDialog.SelectedPath = My.Application.Info.DirectoryPath
        If FolderDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblRecordPath.Text = FolderDialog.SelectedPath
            Dim myDriveInfo As System.IO.DriveInfo
            myDriveInfo = My.Computer.FileSystem.GetDriveInfo(FolderDialog.SelectedPath)
            ' Integer division by 1048576 bytes per MB truncates: 5,369,000,000 bytes give 5120
            ' MB. Str adds a leading space before the number.
            lblFreeSpace.Text = Str(myDriveInfo.AvailableFreeSpace \ 1048576) & "  MB"
        End If

    End Sub


End Class
End Namespace
