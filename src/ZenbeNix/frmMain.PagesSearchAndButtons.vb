' Holds the main form's settings pages, the routine that registers a newly found camera, and the
' toolbar click and image handlers. The arrays CamInfo and Cam are indexed by a fixed slot from 0
' to 15, while m_iCamNo maps display positions to those slots, so every list and combo here is
' filled as m_iCamNo(0) to m_iCamNo(CamCount - 1). Shared SysInfo flags gate almost every handler:
' nothing acts while SettingMode or LockMode is set, except the settings and lock buttons
' themselves. AddCameraIntoList claims the first free slot, copies TmpCamInfo into it, queries the
' camera over CGI for its name, MAC address and motion sensitivities, then adds rows to both
' camera list views and starts playback.
#Region "Import libraries"
Imports AxACTIVESKINLib
Imports AxULVIEWACTIVEXLib
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports Microsoft.Win32

#End Region

Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shows the motion page by making palMotion the only visible panel of the thirteen, then fills
    ''' the camera combo and loads the first listed camera's motion settings into the controls.
    ''' </summary>
    Private Sub PageOfMotion()
        palCameraList.Visible = False
        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = True
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        ' The combo is rebuilt on every visit, so its entries always follow the current display
        ' order in m_iCamNo.
        cboCameraOfMotion.Items.Clear()

        Dim i As Integer
        Dim text As String

        If SysInfo.CamCount > 0 Then
            ' Each entry reads "Camera" plus the 1-based display position, then host and name;
            ' position 0 becomes "Camera1 <host> <name>". The combo index therefore equals the
            ' display position, not the CamInfo slot.
            For i = 0 To SysInfo.CamCount - 1
                'Add camera info in combox
                text = "Camera" & Trim(CStr(i + 1)) & " " & CamInfo(m_iCamNo(i)).RemoteHost & " " & CamInfo(m_iCamNo(i)).Name
                cboCameraOfMotion.Items.Add(text)
            Next i

            chkAlarm.Enabled = True
            cboAlarmType.Enabled = True
            chkMotionRecording.Enabled = True
            chkSendMail.Enabled = True
            chkTriggerOut.Checked = True
            btnApplyMotion.Enabled = True
            cboCameraOfMotion.Enabled = True
        Else
            ' With no cameras, a single "Empty" entry keeps the SelectedIndex = 0 below within
            ' range, and every motion control is disabled.
            cboCameraOfMotion.Items.Add("Empty")
            chkAlarm.Enabled = False
            cboAlarmType.Enabled = False
            chkMotionRecording.Enabled = False
            chkSendMail.Enabled = False
            btnApplyMotion.Enabled = False
            btnAlarmBrowse.Enabled = False
            cboCameraOfMotion.Enabled = False
        End If

        ' Selecting index 0 always matches the camera whose settings are loaded next, which is
        ' display position 0 through m_iCamNo(0).
        cboCameraOfMotion.SelectedIndex = 0

        ' AlarmType is used directly as a combo index, so its stored value must stay within the
        ' range of cboAlarmType's items.
        cboAlarmType.SelectedIndex = CamInfo(m_iCamNo(0)).AlarmType
        lblPlayFileName.Text = CamInfo(m_iCamNo(0)).MusicFile
        chkMotionRecording.Checked = CamInfo(m_iCamNo(0)).MotionRecording
        chkSendMail.Checked = CamInfo(m_iCamNo(0)).SendMail
        chkTriggerOut.Checked = CamInfo(m_iCamNo(0)).TriggerOut

        ' The alarm checkbox drives the alarm type combo and the sound browse button: both are
        ' enabled only when the first camera has Alarm set.
        If SysInfo.CamCount > 0 Then
            If CamInfo(m_iCamNo(0)).Alarm Then
                cboAlarmType.Enabled = True
                btnAlarmBrowse.Enabled = True
                chkAlarm.Checked = True
            Else
                chkAlarm.Checked = False
                cboAlarmType.Enabled = False
                btnAlarmBrowse.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the e-mail page and copies the stored SysInfo mail settings into the text boxes;
    ''' nothing is written back to SysInfo here.
    ''' </summary>
    Private Sub PageOfEmail()
        palCameraList.Visible = False
        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = True
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        txtMailHost.Text = SysInfo.MailHost
        txtMailFrom.Text = SysInfo.MailFrom
        txtMailTo.Text = SysInfo.MailTo
        txtMailSubject.Text = SysInfo.MailSubject
        txtMailID.Text = SysInfo.MailID
        txtMailPWD.Text = SysInfo.MailPWD
    End Sub

    ''' <summary>
    ''' Shows the SMS page, with palTools left visible alongside palSMS; no fields are loaded.
    ''' </summary>
    Private Sub PageOfSMS()
        palCameraList.Visible = False
        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = True
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = True
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the schedule page and rebuilds the camera combo using the same "Camera&lt;n&gt; host
    ''' name" labels as the motion page.
    ''' </summary>
    Private Sub PageOfSchedule()

        palCameraList.Visible = False
        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = True
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        'Load camera info to cboSchedule
        cboSchedule.Items.Clear()
        Dim i As Integer
        Dim text As String
        ' When CamCount is 0 the loop runs no times and the combo stays empty, with no placeholder
        ' entry.
        For i = 0 To SysInfo.CamCount - 1
            'Add camera info in combox
            text = "Camera" & Trim(CStr(i + 1)) & " " & CamInfo(m_iCamNo(i)).RemoteHost & " " & CamInfo(m_iCamNo(i)).Name
            cboSchedule.Items.Add(text)
        Next i

        ' SelectedIndex is set only when entries exist, because setting index 0 on an empty combo
        ' would throw.
        If SysInfo.CamCount > 0 Then
            cboSchedule.SelectedIndex = 0
            tabSchedule.Enabled = True
            cboSchedule.Enabled = True
            btnFetchTemp.Enabled = True
            btnPasteTemp.Enabled = True
            btnClearTemp.Enabled = True
            btnApplySchedule.Enabled = True
            BtnAddDatesSchedule.Enabled = True
            BtnDelDatesSchedule.Enabled = True
        Else
            tabSchedule.Enabled = False
            cboSchedule.Enabled = False
            btnFetchTemp.Enabled = False
            btnPasteTemp.Enabled = False
            btnClearTemp.Enabled = False
            btnApplySchedule.Enabled = False
            BtnAddDatesSchedule.Enabled = False
            BtnDelDatesSchedule.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Shows the account page with the stored administrator ID and password, which cmdLock_Click
    ''' later uses to decide whether a login is needed.
    ''' </summary>
    Private Sub PageOfAccount()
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
        palAccount.Visible = True
        palAudio.Visible = False
        palCameraConfig.Visible = False

        txtAdminID.Text = SysInfo.AdminID
        txtAdminPWD.Text = SysInfo.AdminPWD
    End Sub

    ''' <summary>
    ''' Reads the motion sensitivity of detection windows 0, 1 and 2 from the camera in slot iCam
    ''' and stores each value in both CamInfo and Cam. Returns True only when exactly three
    ''' sensitivity lines were matched to IDs 0 to 2.
    ''' </summary>
    Public Function GetCameraMotionSensitivity(iCam As Integer) As Boolean
        Dim i As Integer
        Dim strLine() As String
        Dim nLine As Integer
        Dim key As String
        Dim strId As String
        Dim iId As Integer
        Dim strSensitivity As String
        Dim nPos As Integer
        Dim strSensitivity1 As String
        Dim myArray() As String

        GetCameraMotionSensitivity = False
        ' The reply is expected as text lines of name=value pairs, with each window's ID line
        ' coming before its sensitivity line.
        strId = Cam(iCam).GetCGICmd("/cgi/motion/md.cgi?action=listall")

        strLine = strId.Split(vbCrLf)
        nLine = strLine.Length()
        i = 0
        iId = 0
        For j As Integer = 0 To nLine - 1
            key = strLine(j)
            key = key.ToUpper()
            ' A line containing "ID" sets the current window number from the text after the first
            ' "="; Val gives 0 for a non-numeric value, so such a line selects window 0.
            If key.Contains("ID") Then
                strSensitivity1 = strLine(j)
                myArray = strSensitivity1.Split("=")
                If myArray.Length > 1 Then iId = Val(myArray(1))
            End If

            ' "SENSITIVITY" contains no "ID", so one line cannot set both the window and its
            ' value.
            If key.Contains("SENSITIVITY") Then
                nPos = strLine(j).IndexOf("=")
                ' IndexOf is 0-based and Mid is 1-based, so nPos + 2 starts right after the "=";
                ' for "sensitivity=7", nPos is 11 and Mid from 13 gives "7".
                strSensitivity = Mid(strLine(j), nPos + 2)
                ' Sensitivity lines for any ID other than 0, 1 or 2 are ignored and do not count
                ' toward i.
                Select Case iId
                    Case 0
                        CamInfo(iCam).Sensitivity0 = Val(strSensitivity)
                        Cam(iCam).MotionSensitivity0 = CamInfo(iCam).Sensitivity0
                        i = i + 1
                    Case 1
                        CamInfo(iCam).Sensitivity1 = Val(strSensitivity)
                        Cam(iCam).MotionSensitivity1 = CamInfo(iCam).Sensitivity1
                        i = i + 1
                    Case 2
                        CamInfo(iCam).Sensitivity2 = Val(strSensitivity)
                        Cam(iCam).MotionSensitivity2 = CamInfo(iCam).Sensitivity2
                        i = i + 1
                End Select
            End If
        Next

        ' i counts matches, not distinct windows: a reply listing window 0 twice plus window 1
        ' also gives 3, while four matches gives False.
        If i = 3 Then
            GetCameraMotionSensitivity = True
        Else
            GetCameraMotionSensitivity = False
        End If
    End Function

    ''' <summary>
    ''' Registers the camera described in TmpCamInfo in the first unassigned slot, at display
    ''' position lvCamList.Items.Count, then fetches its details, adds it to both list views and
    ''' starts playback. If all 16 slots are assigned, nothing happens.
    ''' </summary>
    Public Sub AddCameraIntoList()
        Dim i As Integer, j As Integer
        Dim k As Integer, m As Integer
        Dim iCamOrg As Integer
        Dim strValue As String
        Dim iPos As Integer
        Dim strLine() As String
        Dim nLine As Integer
        Dim key As String
        Dim myArray() As String

        ' Only the first free slot is used; Exit For at the end stops the loop, so each call adds
        ' at most one camera.
        For i = 0 To 15
            If Not CamInfo(i).IsAssign Then
                k = lvCamList.Items.Count
                ' k is the next display position. If m_iCamNo(k) already names another slot, the
                ' new slot i takes position k and the displaced slot number moves to position 15,
                ' so m_iCamNo keeps holding each slot number once.
                iCamOrg = m_iCamNo(k)
                If iCamOrg <> i Then
                    m = CamInfo(i).Index
                    m_iCamNo(k) = i
                    CamInfo(i).Index = k
                    m_iCamNo(15) = iCamOrg
                End If

                ' CamCount rises before the CGI calls, so it already includes this camera while
                ' its details are fetched.
                SysInfo.CamCount = SysInfo.CamCount + 1
                Cam(i).RemoteHost = TmpCamInfo.RemoteHost
                Cam(i).RemotePort = TmpCamInfo.Port
                Cam(i).UserName = TmpCamInfo.UserName
                Cam(i).Password = TmpCamInfo.Password
                CamInfo(i).RemoteHost = TmpCamInfo.RemoteHost
                CamInfo(i).Port = TmpCamInfo.Port
                CamInfo(i).MacAddress = TmpCamInfo.MacAddress
                CamInfo(i).UserName = TmpCamInfo.UserName
                CamInfo(i).Password = TmpCamInfo.Password
                CamInfo(i).Name = TmpCamInfo.Name
                CamInfo(i).IsAssign = True
                CamInfo(i).IsRecord = False
                CamInfo(i).IsScheduleRecord = False
                CamInfo(i).IsMotionRecord = False
                CamInfo(i).Alarm = False
                CamInfo(i).AlarmType = 0
                CamInfo(i).MotionRecording = False
                CamInfo(i).MusicFile = ""
                CamInfo(i).SendMail = False
                CamInfo(i).Sensitivity = 5
                CamInfo(i).TriggerOut = False
                CamInfo(i).EnableRecycle = False
                CamInfo(i).IsSendMail = False
                CamInfo(i).LastSendMailTime = Now()
                CamInfo(i).IsListen = False
                CamInfo(i).IsTalk = False

                'Get name and other information from camera
                strValue = Cam(i).GetCGICmd("/cgi/admin/param.cgi?action=alllist")
                ' MacAddress, Name and Location are cleared first, so values copied from
                ' TmpCamInfo above are replaced by the camera's reply, and a field missing from
                ' the reply ends up empty.
                strLine = strValue.Split(vbCrLf)
                nLine = strLine.Length()
                CamInfo(i).MacAddress = ""
                CamInfo(i).Name = ""
                CamInfo(i).Location = ""

                For j = 0 To nLine - 1
                    key = strLine(j)
                    key = key.ToUpper()
                    If key.Contains("MACADDRESS") Then
                        ' The MAC address is the second field of an "=" split, while name and
                        ' location take everything after the first "=" through Mid, so a name such
                        ' as "a=b" keeps its "=".
                        myArray = strLine(j).Split("=")
                        If myArray.Length > 1 Then CamInfo(i).MacAddress = myArray(1)
                    End If
                    If key.Contains("SERVERNAME") Then
                        iPos = strLine(j).IndexOf("=")
                        CamInfo(i).Name = Mid(strLine(j), iPos + 2)
                    End If
                    If key.Contains("SERVERLOCATION") Then
                        iPos = strLine(j).IndexOf("=")
                        CamInfo(i).Location = Mid(strLine(j), iPos + 2)
                    End If
                Next j


                ' Reading sensitivity is tried up to three times and stops at the first success;
                ' if all three fail, the Sensitivity0 to Sensitivity2 values keep whatever they
                ' held before.
                For m = 0 To 2
                    If GetCameraMotionSensitivity(i) Then Exit For

                Next m

                'Add this camera info in list.
                lvCamList.Items.Add(CamInfo(i).RemoteHost)
                ' The camera-list row has three columns: host, then name and MAC address as
                ' subitems.
                lvCamList.Items(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(i).Name)
                lvCamList.Items(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(i).MacAddress)


                'Add this camera info in All Camera List in View Mode 4.
                lvAllCameraStatus.Items.Add(CamInfo(i).RemoteHost)
                ' The all-camera status row gets host plus seven subitems (name, location,
                ' "Connect...", three blanks and "N/A"), so its column order must match the
                ' columns of lvAllCameraStatus.
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(CamInfo(i).Name)
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(CamInfo(i).Location)
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("Connect...")
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("N/A")


                ' Playback starts only after the lists are filled, and the 250 ms sleep blocks the
                ' UI thread before returning.
                CamPlay(i)
                Sleep(250)
                Exit For
            End If
        Next i


    End Sub

    ''' <summary>
    ''' Stops the camera in slot 0, which is the fixed slot and not necessarily the first displayed
    ''' camera.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cam(0).Stop()
    End Sub

    ''' <summary>
    ''' The list is emptied before a new search; found devices arrive through the SearchObj events
    ''' below rather than as a return value.
    ''' </summary>
    Private Sub btnSearchCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Clear cameraList
        lvCamList.Items.Clear()


        SearchObj.SearchDevice()
    End Sub
    ''' <summary>
    ''' Search events are forwarded to frmAddCamera, which collects the results; FoundDevice passes
    ''' only e.param2.
    ''' </summary>
    Private Sub SearchObj_FoundComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchObj.FoundComplete
        frmAddCamera.SearchObj_FoundComplete()
    End Sub
    Private Sub SearchObj_FoundDevice(ByVal sender As System.Object, ByVal e As AxSEARCHDEVICELib._ISearchDevEvents_FoundDeviceEvent) Handles SearchObj.FoundDevice
        frmAddCamera.SearchObj_FoundDevice(e.param2)
    End Sub

    ''' <summary>
    ''' Switches to single-camera view, but only in normal mode. Leaving scan mode (view mode 4)
    ''' first resets the active camera to display position 0 and calls AudioTalk if that camera has
    ''' IsTalk set.
    ''' </summary>
    Private Sub cmdViewMode1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode1.Click

        If Not SysInfo.SettingMode And Not SysInfo.LockMode Then
            If SysInfo.ViewMode = 4 Then
                SysInfo.ActiveCam = m_iCamNo(0)
                SysInfo.LastActiveCam = m_iCamNo(0)
                If CamInfo(SysInfo.ActiveCam).IsTalk Then
                    Cam(SysInfo.ActiveCam).AudioTalk()
                End If
            End If

            ' The scan timer is stopped in every case, because view mode 0 shows one fixed camera.
            SysInfo.ViewMode = 0
            tmrScan.Enabled = False
            ChangeViewMode(SysInfo.ViewMode)
        End If
    End Sub

    Private Sub cmdViewMode1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode1.EnabledChanged

    End Sub

    ''' <summary>
    ''' The image handlers share one pattern: the e_ image whenever setting or lock mode is on,
    ''' otherwise d_ on press, c_ on hover and a_ on leave or release.
    ''' </summary>
    Private Sub cmdViewMode1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode1.MouseDown
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdViewMode1.Image = My.Resources.e_16
        Else
            cmdViewMode1.Image = My.Resources.d_16
        End If
    End Sub

    Private Sub cmdViewMode1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewMode1.MouseHover
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdViewMode1.Image = My.Resources.e_16
        Else
            cmdViewMode1.Image = My.Resources.c_16
        End If
    End Sub

    Private Sub cmdViewMode1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewMode1.MouseLeave
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdViewMode1.Image = My.Resources.e_16
        Else
            cmdViewMode1.Image = My.Resources.a_16
        End If
    End Sub

    Private Sub cmdViewMode1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode1.MouseUp
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdViewMode1.Image = My.Resources.e_16
        Else
            cmdViewMode1.Image = My.Resources.a_16
        End If
    End Sub


    ''' <summary>
    ''' Toggles between the settings panel and the live view; ignored while locked. Leaving settings
    ''' saves the profile, restores the buttons and view, and restarts scanning when it applies.
    ''' </summary>
    Private Sub cmdSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSetting.Click
        If Not SysInfo.LockMode Then
            If SysInfo.SettingMode Then
                palCam.Visible = False
                palSetting.Visible = False
                palView.Visible = True

                SysInfo.SettingMode = False
                'Write default information into ULDS.ini file.
                WriteULViewProfile()
                ' LockButton(True) re-enables the toolbar on leaving settings, and EmptyCameraMode
                ' receives True only when at least one camera exists.
                LockButton(True)
                If SysInfo.CamCount < 1 Then
                    EmptyCameraMode(False)
                Else
                    EmptyCameraMode(True)
                End If

                ' Settings may have changed or reordered cameras, so the active camera is reset to
                ' display position 0.
                SysInfo.LastActiveCam = m_iCamNo(0)
                SysInfo.ActiveCam = m_iCamNo(0)
                If SysInfo.ViewMode = 4 Then
                    SysInfo.ScanIndex = 0
                    ' Scanning needs at least two cameras; with one or none, view mode 4 falls
                    ' back to single view 0 and ScanMode is cleared.
                    If SysInfo.CamCount > 1 Then
                        tmrScan.Enabled = True
                    Else
                        SysInfo.ScanMode = False
                        SysInfo.ViewMode = 0
                        ChangeViewMode(SysInfo.ViewMode)
                        HnadleActiveCamChange(SysInfo.ActiveCam, 0)
                    End If
                Else
                    ChangeViewMode(SysInfo.ViewMode)
                    HnadleActiveCamChange(SysInfo.ActiveCam, 0)
                End If
                lvAllCameraStatus.Focus()
                RefreshCamStatus(SysInfo.ActiveCam)
            Else
                ' Entering settings stops the scan timer so the view does not keep switching
                ' cameras while panels are hidden.
                If SysInfo.ViewMode = 4 Then
                    tmrScan.Enabled = False
                End If
                palCam.Visible = False
                palSetting.Visible = True
                palView.Visible = False

                SysInfo.SettingMode = True
                ' Selecting the first tree node puts the settings tree on its first entry each
                ' time the settings panel opens.
                tvSetting.SelectedNode = tvSetting.Nodes(0)
                LockButton(False)
            End If
        End If
    End Sub


    Private Sub cmdSetting_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetting.EnabledChanged

    End Sub

    ''' <summary>
    ''' The settings button uses its own image rules: d_3 while in setting mode and e_3 when locked,
    ''' so the button stays usable-looking in the mode it controls.
    ''' </summary>
    Private Sub cmdSetting_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSetting.MouseDown
        If SysInfo.SettingMode Then
            cmdSetting.Image = My.Resources.d_3
        ElseIf SysInfo.LockMode Then
            cmdSetting.Image = My.Resources.e_3
        Else
            cmdSetting.Image = My.Resources.c_3
        End If
    End Sub

    Private Sub cmdSetting_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetting.MouseHover
        If SysInfo.SettingMode Then
            cmdSetting.Image = My.Resources.d_3
        ElseIf SysInfo.LockMode Then
            cmdSetting.Image = My.Resources.e_3
        Else
            cmdSetting.Image = My.Resources.c_3
        End If
    End Sub

    Private Sub cmdSetting_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetting.MouseLeave
        ' On leave in setting mode the button shows b_3 instead of a_3, marking that settings are
        ' open.
        If SysInfo.SettingMode Then
            cmdSetting.Image = My.Resources.b_3
        ElseIf SysInfo.LockMode Then
            cmdSetting.Image = My.Resources.e_3
        Else
            cmdSetting.Image = My.Resources.a_3
        End If
    End Sub

    Private Sub cmdSetting_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSetting.MouseUp
        If SysInfo.SettingMode Then
            cmdSetting.Image = My.Resources.d_3
        ElseIf SysInfo.LockMode Then
            cmdSetting.Image = My.Resources.e_3
        Else
            cmdSetting.Image = My.Resources.c_3
        End If
    End Sub

    ''' <summary>
    ''' Only AVI files from the record folder are offered, and an existing file is handed to
    ''' SearchObj.ShellFile for playback.
    ''' </summary>
    Private Sub cmdPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlay.Click
        OpenFileDialog.FileName = ""
        OpenFileDialog.InitialDirectory = SysInfo.RecordPath
        OpenFileDialog.Title = "Select a recording file to playback"
        ' The dialog properties are set on every click, but the dialog is shown only in normal
        ' mode.
        If Not SysInfo.SettingMode And Not SysInfo.LockMode Then

            OpenFileDialog.Filter = "AVI File(*.avi)|*.avi"
            If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If My.Computer.FileSystem.FileExists(OpenFileDialog.FileName) Then
                    SearchObj.ShellFile(OpenFileDialog.FileName)
                End If
            End If

        End If
    End Sub

    Private Sub cmdPlay_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlay.EnabledChanged

    End Sub

    Private Sub cmdPlay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdPlay.MouseDown
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPlay.Image = My.Resources.e_5
        Else
            cmdPlay.Image = My.Resources.d_5
        End If
    End Sub

    Private Sub cmdPlay_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlay.MouseHover
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPlay.Image = My.Resources.e_5
        Else
            cmdPlay.Image = My.Resources.c_5
        End If
    End Sub

    Private Sub cmdPlay_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlay.MouseLeave
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPlay.Image = My.Resources.e_5
        Else
            cmdPlay.Image = My.Resources.a_5
        End If
    End Sub

    Private Sub cmdPlay_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdPlay.MouseUp
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPlay.Image = My.Resources.e_5
        Else
            cmdPlay.Image = My.Resources.a_5
        End If
    End Sub

    ''' <summary>
    ''' Starts recording on every camera in display order; a camera without enough disk space is
    ''' skipped and shown as DiskFull.
    ''' </summary>
    Private Sub cmdAllRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAllRecord.Click
        If Not SysInfo.SettingMode And Not SysInfo.LockMode Then

            Dim bSpace As Boolean
            Dim i As Integer

            For i = 0 To SysInfo.CamCount - 1
                bSpace = CheckOneCameraRecordSpace(m_iCamNo(i))
                If bSpace Then

                    ' CamStartRecord takes the slot number from m_iCamNo(i), while PutStatusText
                    ' below takes the display position i.
                    CamStartRecord(m_iCamNo(i), 0, 0, 0)

                    ' Only the record button image for the active camera is updated, since
                    ' cmdRecord shows that camera's state.
                    If m_iCamNo(i) = SysInfo.ActiveCam Then
                        cmdRecord.Image = My.Resources._002_b
                    End If

                Else
                    PutStatusText(i, "Record", "DiskFull")
                End If
            Next i

        End If
    End Sub

    Private Sub cmdAllRecord_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllRecord.EnabledChanged

    End Sub

    Private Sub cmdAllRecord_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAllRecord.MouseDown
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdAllRecord.Image = My.Resources.e_9
        Else
            cmdAllRecord.Image = My.Resources.d_9
        End If
    End Sub

    Private Sub cmdAllRecord_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllRecord.MouseHover
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdAllRecord.Image = My.Resources.e_9
        Else
            cmdAllRecord.Image = My.Resources.c_9
        End If
    End Sub

    Private Sub cmdAllRecord_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllRecord.MouseLeave
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdAllRecord.Image = My.Resources.e_9
        Else
            cmdAllRecord.Image = My.Resources.a_9
        End If
    End Sub

    Private Sub cmdAllRecord_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAllRecord.MouseUp
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdAllRecord.Image = My.Resources.e_9
        Else
            cmdAllRecord.Image = My.Resources.a_9
        End If
    End Sub

    ''' <summary>
    ''' Toggles lock mode, but never while in settings. Locking takes no check; unlocking requires
    ''' the administrator login when an admin ID is set, and needs none when the admin ID is empty.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        If Not SysInfo.SettingMode Then
            If SysInfo.LockMode Then
                'Need to show login dialog to enter Administartor name and password.
                If SysInfo.AdminID <> "" Then
                    ' LoginWnd is cleared before the modal dialog and read after it, so only a
                    ' login that sets it again unlocks; closing the dialog leaves the form locked.
                    SysInfo.LoginMode = 0
                    SysInfo.LoginWnd = False
                    frmLogin.txtUserName.Text = ""
                    frmLogin.txtPwd.Text = ""
                    m_bBypassButton = True
                    frmLogin.ShowDialog()
                    ' The dialog is disposed after each use, and the text boxes are cleared before
                    ' it is shown, so no earlier entry is prefilled.
                    frmLogin.Dispose()
                    If SysInfo.LoginWnd Then
                        SysInfo.LockMode = False
                        LockButton(True)
                    End If
                    ' The button shows the locked image while the login has failed.
                    If SysInfo.LockMode Then
                        cmdLock.Image = My.Resources.b_7
                    Else
                        cmdLock.Image = My.Resources.a_7
                    End If
                Else
                    SysInfo.LockMode = False
                    LockButton(True)
                End If

            Else
                SysInfo.LockMode = True
                LockButton(False)
            End If
        End If
    End Sub


    Private Sub cmdLock_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.EnabledChanged

    End Sub

    ''' <summary>
    ''' In setting mode the lock button always shows e_7; when locked it shows d_7 on press and
    ''' hover and b_7 on leave, matching the image set after a failed login.
    ''' </summary>
    Private Sub cmdLock_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLock.MouseDown
        If SysInfo.SettingMode Then
            cmdLock.Image = My.Resources.e_7
        ElseIf SysInfo.LockMode Then
            cmdLock.Image = My.Resources.d_7
        Else
            cmdLock.Image = My.Resources.c_7
        End If
    End Sub

    Private Sub cmdLock_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.MouseHover
        If SysInfo.SettingMode Then
            cmdLock.Image = My.Resources.e_7
        ElseIf SysInfo.LockMode Then
            cmdLock.Image = My.Resources.d_7
        Else
            cmdLock.Image = My.Resources.c_7
        End If
    End Sub

    Private Sub cmdLock_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.MouseLeave
        If SysInfo.SettingMode Then
            cmdLock.Image = My.Resources.e_7
        ElseIf SysInfo.LockMode Then
            cmdLock.Image = My.Resources.b_7
        Else
            cmdLock.Image = My.Resources.a_7
        End If
    End Sub


End Class
End Namespace
