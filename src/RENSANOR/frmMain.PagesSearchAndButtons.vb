' Switches the main form between its settings pages and fills each page's controls from the shared
' SysInfo and CamInfo records, registers a newly found camera in the first free slot, and handles
' the toolbar buttons for view mode, settings mode and playback. Each PageOf method sets the same
' thirteen panel flags, so the visible page does not depend on which page was shown before. Camera
' data lives in per-slot arrays (Cam, CamInfo), while m_iCamNo maps a display position to its
' slot. AddCameraIntoList copies connection details from TmpCamInfo, so that record must hold the
' new camera before the call. It then queries the camera over CGI for its name, capabilities and
' motion sensitivities.
Option Strict Off
Option Explicit On

Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the tools container with every sub-panel inside it hidden. The proxy and SMS pages
    ''' also keep palTools visible. The motion, e-mail, schedule and account pages hide it.
    ''' </summary>
    Private Sub PageOfTools()
        '隐藏不必要的元素
        palCameraList.Visible = False
        palRecord.Visible = False
        palAbout.Visible = False

        '//切换主窗口，在主窗口内部切换tab
        palTools.Visible = True
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the proxy sub-panel inside the tools container and loads the stored proxy host, port
    ''' and bypass flag into its controls.
    ''' </summary>
    Private Sub PageOfProxyServer()
        '隐藏不必要的元素
        palCameraList.Visible = False
        palRecord.Visible = False
        palAbout.Visible = False

        '//切换主窗口，在主窗口内部切换tab
        palTools.Visible = True
        palOther.Visible = False
        palProxy.Visible = True
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        '初始化菜单
        chkEnableProxy.Checked = SysInfo.EnableProxyServer
        txtProxyServer.Text = SysInfo.ProxyServerHost
        txtProxyPort.Text = SysInfo.ProxyServerPort
        chkBypassProxy.Checked = SysInfo.BypassLocalIP

        ' The edit fields follow the checkbox as just loaded from SysInfo.EnableProxyServer, so
        ' host, port and bypass are greyed out whenever the stored setting is off.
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
    ''' Rebuilds the camera picker and the trigger-out seconds list, then loads the motion settings
    ''' of the camera at display position 0 into the controls.
    ''' </summary>
    Private Sub PageOfMotion()
        Dim i As Integer
        Dim sTmp As String
        Dim EnableMaxCamTriggerOut As Boolean = False

        '隐藏不必要的元素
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
        If EnableMaxCamTriggerOut = True Then
            chkTriggerOut.Visible = False
        End If
        cboCameraOfMotion.Items.Clear()
        cboTriggerOutSec.Items.Clear()
        '---- Specify cam to select for motion alarm setting
        If SysInfo.CamCount > 0 Then

            ' Walks display positions rather than slots: position i is resolved to its slot
            ' through m_iCamNo(i) before CamInfo is read.
            For i = 0 To SysInfo.CamCount - 1
                sTmp = m_sCameraString + Trim(CStr(i + 1)) + " " + CamInfo(m_iCamNo(i)).RemoteHost + " " + CamInfo(m_iCamNo(i)).Name
                cboCameraOfMotion.Items.Add(sTmp)
            Next
            ' Adds the values 1 through 60, so list index n holds n+1 seconds.
            For i = 0 To 59
                cboTriggerOutSec.Items.Add(i + 1)
            Next

            chkAlarm.Enabled = True
            cboAlarmType.Enabled = True
            chkMotionRecording.Enabled = True
            chkSendMail.Enabled = True
            btnApplyMotion.Enabled = True
            cboCameraOfMotion.Enabled = True
        Else
            ' With no cameras, a single placeholder entry is added so the list still has an item
            ' at index 0 when it is selected below.
            cboCameraOfMotion.Items.Add("Empty")
            chkAlarm.Enabled = False
            cboAlarmType.Enabled = False
            chkMotionRecording.Enabled = False
            chkSendMail.Enabled = False
            btnApplyMotion.Enabled = False
            btnAlarmBrowse.Enabled = False
            cboCameraOfMotion.Enabled = False
        End If
        cboCameraOfMotion.SelectedIndex = 0
        ' AlarmType is used directly as the combo index, so stored values must lie within the
        ' alarm type list's range.
        cboAlarmType.SelectedIndex = CamInfo(m_iCamNo.Item(0)).AlarmType
        lblPlayFileName.Text = CamInfo(m_iCamNo.Item(0)).MusicFile
        chkMotionRecording.Checked = CamInfo(m_iCamNo.Item(0)).MotionRecording
        chkSendMail.Checked = CamInfo(m_iCamNo.Item(0)).SendMail
        chkTriggerOut.Checked = CamInfo(m_iCamNo.Item(0)).MotionTriggerOut
        ' The alarm checkbox, alarm type list and browse button are switched on or off together
        ' from the camera's Alarm flag, and only when at least one camera exists.
        If SysInfo.CamCount > 0 Then
            If CamInfo(m_iCamNo.Item(0)).Alarm Then
                cboAlarmType.Enabled = True
                btnAlarmBrowse.Enabled = True
                chkAlarm.Checked = True
            Else
                chkAlarm.Checked = False
                cboAlarmType.Enabled = False
                btnAlarmBrowse.Enabled = False
            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Shows the e-mail page and copies the stored server, addresses, subject and login into the
    ''' text boxes. Nothing is written back here.
    ''' </summary>
    Private Sub PageOfEmail()

        '隐藏不必要的元素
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

        '初始化菜单
        txtMailHost.Text = SysInfo.MailHost
        txtMailFrom.Text = SysInfo.MailFrom
        txtMailTo.Text = SysInfo.MailTo
        txtMailSubject.Text = SysInfo.MailSubject
        txtMailID.Text = SysInfo.MailID
        txtMailPWD.Text = SysInfo.MailPWD

    End Sub

    ''' <summary>
    ''' Shows the SMS sub-panel inside the tools container and loads no values.
    ''' </summary>
    Private Sub PageOfSMS()

        '隐藏不必要的元素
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
    ''' Shows the schedule page and refills the camera picker, enabling the schedule controls only
    ''' when there is a camera to pick.
    ''' </summary>
    Private Sub PageOfSchedule()
        '隐藏不必要的元素
        palCameraList.Visible = False
        palRecord.Visible = False
        palAbout.Visible = False

        '//切换主窗口，在主窗口内部切换tab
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

        cboSchedule.Items.Clear()

        ' When CamCount is 0 the range is 0 To -1, so the loop body never runs and the picker
        ' stays empty.
        For m As Integer = 0 To SysInfo.CamCount - 1
            Dim k As String = m_sCameraString + Trim(CStr(m + 1)) + " " + CamInfo(m_iCamNo(m)).RemoteHost + " " + CamInfo(m_iCamNo(m)).Name
            cboSchedule.Items.Add(k)
        Next

        If SysInfo.CamCount > 0 Then
            ' An index is selected only in this branch because an empty ComboBox rejects
            ' SelectedIndex = 0.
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
    ''' Shows the account page and loads the stored administrator ID and password into the text
    ''' boxes.
    ''' </summary>
    Private Sub PageOfAccount()
        '隐藏不必要的元素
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
    ''' Reads the three motion-window sensitivities of the camera in slot iCam from its motion CGI
    ''' listing and stores each one in both CamInfo and the Cam object. It returns True only when
    ''' exactly three sensitivity lines matched windows 0 to 2.
    ''' </summary>
    Function GetCameraMotionSensitivity(ByVal iCam As Integer) As Boolean

        Dim sTotalString As String
        Dim sOneLine() As String
        Dim sTmp As String
        Dim iTmp As Integer
        Dim iStrLen As Integer
        Dim iTotalStrLen As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim iSensitivity As Integer
        Dim Delimiter() As Char

        sTotalString = Cam(iCam).GetCGICmd("/cgi/motion/md.cgi?action=listall")
        ' The reply is split on carriage returns only. With CR-LF endings, each later piece begins
        ' with a line feed. Contains still matches such pieces, and Val skips the line feed.
        Delimiter = New Char() {Chr(13)}
        sOneLine = sTotalString.Split(Delimiter)
        iStrLen = sOneLine.Length
        j = 0
        k = 0
        For i = 0 To iStrLen - 1
            sTmp = sOneLine(i)
            sTmp = sTmp.ToUpper()
            ' Any line containing "ID" sets k, the current window number. A sensitivity line is
            ' therefore filed under the most recent ID line above it, and under window 0 if none
            ' came first.
            If sTmp.Contains("ID") Then
                Dim tmpString() As String
                tmpString = sOneLine(i).Split("=")
                If tmpString.Length > 1 Then
                    k = Val(tmpString(1))
                End If
            End If
            If sTmp.Contains("SENSITIVITY") Then
                iTmp = sOneLine(i).IndexOf("=")
                ' IndexOf is 0-based and Mid is 1-based, so iTmp + 2 starts just after the "=".
                ' For "sensitivity=7", IndexOf gives 11 and Mid(…, 13) gives "7".
                sTmp = Mid(sOneLine(i), iTmp + 2)
                ' A window number other than 0, 1 or 2 is ignored and does not count toward j.
                Select Case k
                    Case 0
                        CamInfo(iCam).Sensitivity0 = Val(sTmp)
                        Cam(iCam).MotionSensitivity0 = CamInfo(iCam).Sensitivity0
                        j = j + 1

                    Case 1
                        CamInfo(iCam).Sensitivity1 = Val(sTmp)
                        Cam(iCam).MotionSensitivity1 = CamInfo(iCam).Sensitivity1
                        j = j + 1

                    Case 2
                        CamInfo(iCam).Sensitivity2 = Val(sTmp)
                        Cam(iCam).MotionSensitivity2 = CamInfo(iCam).Sensitivity2
                        j = j + 1

                End Select
            End If
        Next
        ' j counts every stored sensitivity line. For example, lines for windows 0, 1 and 2 give 3
        ' and True, while a reply listing only two windows gives False.
        If j = 3 Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Fills the first unassigned slot from 0 to 15 with the camera in TmpCamInfo, reads its
    ''' details from the camera, and appends it to both list views. At most one camera is added per
    ''' call. If all sixteen slots are assigned, nothing changes.
    ''' </summary>
    Sub AddCameraIntoList()
        Dim i As Integer
        Dim m As Integer
        Dim j As Integer
        Dim k As Integer
        Dim n As Integer
        Dim sTotalString As String
        Dim sOneLine() As String
        Dim sTmp As String
        Dim iStrLen As Integer
        Dim iPos As Integer
        Dim Delimiter() As Char
        Dim sCamFindName As String
        Dim sIP As String
        Dim MacAddr As String
        Dim sRet As String
        Dim iCamID As Integer
        Dim OldCamIndex As Integer
        For i = 0 To 15
            If CamInfo(i).IsAssign = False Then
                ' The number of rows already listed is the display position the new camera will
                ' take.
                j = lvCamList.Items.Count
                n = m_iCamNo(j)
                ' If position j does not already point at slot i, it is repointed. The slot it
                ' held is moved to position 15. For example, with i = 1, j = 2 and m_iCamNo(2) =
                ' 5, position 2 becomes slot 1 and position 15 becomes slot 5.
                If n <> i Then
                    OldCamIndex = CamInfo(i).Index
                    m_iCamNo(j) = i
                    CamInfo(i).Index = j
                    m_iCamNo(15) = n
                End If
                SysInfo.CamCount = SysInfo.CamCount + 1
                ' Connection details go to both the Cam connection object and the CamInfo settings
                ' record, and later code reads from each.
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
                ' Every per-camera option is reset to a default, so a slot that held an earlier
                ' camera keeps none of its settings.
                CamInfo(i).IsRecord = False
                CamInfo(i).IsScheduleRecord = False
                CamInfo(i).IsMotionRecord = False
                CamInfo(i).Alarm = False
                CamInfo(i).AlarmType = 0
                CamInfo(i).MotionRecording = False
                CamInfo(i).MotionTriggerOut = False
                CamInfo(i).MusicFile = ""
                CamInfo(i).SendMail = False
                CamInfo(i).Sensitivity = 5
                CamInfo(i).TriggerOut = False
                CamInfo(i).EnableRecycle = False
                CamInfo(i).IsSendMail = False
                CamInfo(i).LastSendMailTime = Now
                CamInfo(i).IsListen = False
                CamInfo(i).IsTalk = False
                CamInfo(i).TriggerOut = False
                CamInfo(i).TriggerOutInterval = 19
                Dim j1 As Integer
                ' The interval is stored in seconds minus one. The default of 19 gives (19 + 1) *
                ' 1000 = 20000 milliseconds for the timer.
                j1 = (CamInfo(i).TriggerOutInterval + 1) * 1000
                ' Each slot has its own trigger-out timer. The timer is chosen by slot number i,
                ' not by display position.
                Select Case i
                    Case 0
                        tmrTrigOut0.Interval = j1
                    Case 1
                        tmrTrigOut1.Interval = j1
                    Case 2
                        tmrTrigOut2.Interval = j1
                    Case 3
                        tmrTrigOut3.Interval = j1
                    Case 4
                        tmrTrigOut4.Interval = j1
                    Case 5
                        tmrTrigOut5.Interval = j1
                    Case 6
                        tmrTrigOut6.Interval = j1
                    Case 7
                        tmrTrigOut7.Interval = j1
                    Case 8
                        tmrTrigOut8.Interval = j1
                    Case 9
                        tmrTrigOut9.Interval = j1
                    Case 10
                        tmrTrigOut10.Interval = j1
                    Case 11
                        tmrTrigOut11.Interval = j1
                    Case 12
                        tmrTrigOut12.Interval = j1
                    Case 13
                        tmrTrigOut13.Interval = j1
                    Case 14
                        tmrTrigOut14.Interval = j1
                    Case 15
                        tmrTrigOut15.Interval = j1
                End Select

                sTotalString = Cam(i).GetCGICmd("/cgi/admin/param.cgi?action=alllist")
                Delimiter = New Char() {Chr(13)}
                sOneLine = sTotalString.Split(Delimiter)
                iStrLen = sOneLine.Length
                ' Name, MAC and location are cleared so they come only from the camera's reply.
                ' The values copied from TmpCamInfo are discarded, and a key missing from the
                ' reply leaves the field empty.
                CamInfo(i).MacAddress = ""
                CamInfo(i).Name = ""
                CamInfo(i).Location = ""

                For j = 0 To iStrLen - 1
                    sTmp = sOneLine(j)
                    sTmp = sTmp.ToUpper()
                    ' The MAC value is the text between the first and second "=". The name and
                    ' location below take everything after the first "=".
                    If sTmp.Contains("MACADDRESS") Then
                        Dim tmpString() As String
                        tmpString = sOneLine(j).Split("=")
                        If tmpString.Length > 1 Then
                            CamInfo(i).MacAddress = tmpString(1)
                        End If
                    End If

                    If sTmp.Contains("SERVERNAME") Then
                        iPos = sOneLine(j).IndexOf("=")
                        ' For "ServerName=Lobby", IndexOf returns 10 and Mid from character 12
                        ' returns "Lobby".
                        CamInfo(i).Name = Mid(sOneLine(j), iPos + 2)
                    End If

                    If sTmp.Contains("SERVERLOCATION") Then
                        iPos = sOneLine(j).IndexOf("=")
                        CamInfo(i).Location = Mid(sOneLine(j), iPos + 2)
                    End If

                    ' Each capability key follows one rule: a value starting with 0 marks it
                    ' unsupported, any other value marks it supported, and an absent key leaves
                    ' the flag as it was.
                    If sTmp.Contains("MPEG4=") Then
                        If sTmp.Contains("MPEG4=0") Then
                            CamInfo(i).SupportMPEG4 = False
                        Else
                            CamInfo(i).SupportMPEG4 = True
                        End If
                    End If

                    If sTmp.Contains("MJPEG=") Then
                        If sTmp.Contains("MJPEG=0") Then
                            CamInfo(i).SupportMJPEG = False
                        Else
                            CamInfo(i).SupportMJPEG = True
                        End If
                    End If

                    If sTmp.Contains("MICIN=") Then
                        ' Listening is recorded only when Cam(0).AudioDevice is True. Otherwise
                        ' Audio is cleared and SupportListen keeps its earlier value.
                        If (Cam(0).AudioDevice = True) Then
                            If sTmp.Contains("MICIN=0") Then
                                CamInfo(i).SupportListen = False
                                CamInfo(i).Audio = False
                            Else
                                CamInfo(i).SupportListen = True
                                CamInfo(i).Audio = True
                            End If
                        Else
                            CamInfo(i).Audio = False
                        End If
                    End If

                    If sTmp.Contains("AUDIOOUT=") Then
                        If sTmp.Contains("AUDIOOUT=0") Then
                            CamInfo(i).SupportTalk = False
                        Else
                            CamInfo(i).SupportTalk = True
                        End If
                    End If

                    If sTmp.Contains("PT=") Then
                        If sTmp.Contains("PT=0") Then
                            CamInfo(i).SupportPT = False
                        Else
                            CamInfo(i).SupportPT = True
                        End If
                    End If

                    If sTmp.Contains("MOTIONDETECT=") Then
                        If sTmp.Contains("MOTIONDETECT=0") Then
                            CamInfo(i).SupportMotion = False
                        Else
                            CamInfo(i).SupportMotion = True
                        End If
                    End If

                    If sTmp.Contains("TRIGGEROUT=") Then
                        If sTmp.Contains("TRIGGEROUT=0") Then
                            CamInfo(i).SupportTriggerOut = False
                        Else
                            CamInfo(i).SupportTriggerOut = True
                        End If
                    End If

                    If sTmp.Contains("TRIGGERIN=") Then
                        If sTmp.Contains("TRIGGERIN=0") Then
                            CamInfo(i).SupportTriggerIn = False
                        Else
                            CamInfo(i).SupportTriggerIn = True
                        End If
                    End If
                Next

                ' MPEG-4 is chosen as stream type 0 when the camera reports it. Otherwise type 1
                ' is set on both the record and the connection object.
                If CamInfo(i).SupportMPEG4 = True Then
                    CamInfo(i).VideoStreamType = 0
                    Cam(i).VideoStreamType = 0
                Else
                    CamInfo(i).VideoStreamType = 1
                    Cam(i).VideoStreamType = 1
                End If

                ' Up to three attempts are made to read all three sensitivities, stopping at the
                ' first success. A failure after three attempts is not reported.
                For k = 0 To 2
                    If (GetCameraMotionSensitivity(i) = True) Then
                        Exit For
                    End If
                Next

                ' The camera list row holds host, name and MAC in that column order.
                lvCamList.Items.Add(CamInfo(i).RemoteHost)
                lvCamList.Items(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(i).Name)
                lvCamList.Items(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(i).MacAddress)

                ' The status row holds host, name, location, the initial status text, three blank
                ' columns and then a trigger-in column, so columns are addressed by this order
                ' elsewhere.
                lvAllCameraStatus.Items.Add(CamInfo(i).RemoteHost)
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(CamInfo(i).Name)
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(CamInfo(i).Location)
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(m_sStatusString(0))

                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")

                If True Then
                    ' The trigger-in column shows status text 8 when the camera has no trigger
                    ' input. Otherwise it shows 9 or 10, depending on TriggerIn1.
                    If CamInfo(i).SupportTriggerIn = True Then
                        If CamInfo(i).TriggerIn1 Then
                            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(m_sStatusString(9))
                        Else
                            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(m_sStatusString(10))
                        End If
                    Else
                        lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(m_sStatusString(8))
                    End If
                End If
                CamPlay(i)

                Sleep(250)
                ' Leaving the loop here limits each call to filling one slot.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Passes the device search's completion event on to the add-camera form.
    ''' </summary>
    Private Sub SearchObj_FoundComplete(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmAddCamera.SearchObj_FoundComplete()
    End Sub

    ''' <summary>
    ''' Only param2 of the found-device event is passed on to the add-camera form.
    ''' </summary>
    Private Sub SearchObj_FoundDevice(ByVal sender As System.Object, ByVal e As AxSEARCHDEVICELib._ISearchDevEvents_FoundDeviceEvent)
        frmAddCamera.SearchObj_FoundDevice(e.param2)
    End Sub


    ''' <summary>
    ''' Switches to view mode 0 unless settings mode or lock mode is on. When leaving mode 4, the
    ''' scan mode whose timer is stopped here, the active camera is reset to display position 0.
    ''' AudioTalk is called on that camera if it is talking.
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
            SysInfo.ViewMode = 0
            tmrScan.Enabled = False
            ' The extra parentheses pass a copy of SysInfo.ViewMode, so even a ByRef parameter in
            ' ChangeViewMode cannot change the stored mode.
            ChangeViewMode((SysInfo.ViewMode))
            RefreshViewSelectBtnStatus()
        End If
    End Sub

    Private Sub cmdViewMode1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode1.EnabledChanged

    End Sub

    ''' <summary>
    ''' The button shows e_16 in settings or lock mode for every mouse event. Otherwise it shows
    ''' d_16 on press, c_16 on hover, and a_16 on leave and release.
    ''' </summary>
    Private Sub cmdViewMode1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode1.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode1.Image = My.Resources.e_16
        Else
            cmdViewMode1.Image = My.Resources.d_16
        End If
    End Sub

    Private Sub cmdViewMode1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode1.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode1.Image = My.Resources.e_16
        Else
            cmdViewMode1.Image = My.Resources.c_16
        End If
    End Sub
    Private Sub cmdViewMode1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode1.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode1.Image = My.Resources.e_16
        Else
            cmdViewMode1.Image = My.Resources.a_16
        End If
    End Sub
    Private Sub cmdViewMode1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode1.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode1.Image = My.Resources.e_16
        Else
            cmdViewMode1.Image = My.Resources.a_16
        End If
    End Sub
    ''' <summary>
    ''' Toggles between the settings page and the view page, and does nothing while locked. On
    ''' leaving settings, the settings are saved before the view is rebuilt around display position
    ''' 0.
    ''' </summary>
    Private Sub cmdSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSetting.Click
        If Not SysInfo.LockMode Then
            If SysInfo.SettingMode Then
                '//按下后跳回播放页
                palCam.Visible = False
                palSetting.Visible = False
                palView.Visible = True
                SysInfo.SettingMode = False
                ' Saving happens as soon as settings mode ends, before the view and active camera
                ' are rebuilt.
                WriteMainSettingFile()
                LockButton(True)
                SysInfo.LastActiveCam = m_iCamNo(0)
                SysInfo.ActiveCam = m_iCamNo(0)
                If SysInfo.ViewMode = 4 Then
                    SysInfo.ScanIndex = 0
                    ' Scanning restarts from index 0 only with two or more cameras. With fewer,
                    ' scan mode is dropped and the view falls back to mode 0 with the first camera
                    ' active.
                    If SysInfo.CamCount > 1 Then
                        tmrScan.Enabled = True
                    Else
                        SysInfo.ScanMode = False
                        SysInfo.ViewMode = 0
                        ChangeViewMode((SysInfo.ViewMode))
                        HandleActiveCamChange(SysInfo.ActiveCam, 0)
                    End If
                Else
                    ChangeViewMode((SysInfo.ViewMode))
                    HandleActiveCamChange(SysInfo.ActiveCam, 0)
                End If
                lvAllCameraStatus.Focus()
                RefreshCamStatus(SysInfo.ActiveCam)
                RefreshViewSelectBtnStatus()
            Else
                ' The scan timer is stopped on entering settings. Leaving settings restarts it
                ' only through the mode 4 branch above.
                If SysInfo.ViewMode = 4 Then
                    tmrScan.Enabled = False
                End If
                '//按下后切入设置页
                palCam.Visible = False
                palSetting.Visible = True
                palView.Visible = False
                SysInfo.SettingMode = True
                ' Selecting the first tree node opens the settings on their first page.
                tvSetting.SelectedNode = tvSetting.Nodes.Item(0)
                LockButton(False)
            End If
        End If
    End Sub

    Private Sub cmdSetting_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSetting.EnabledChanged

    End Sub

    ''' <summary>
    ''' SettingMode takes precedence over LockMode here. In settings mode the image is d_3 on press,
    ''' hover and release, and b_3 on leave. Locked, it is always e_3. Otherwise it is c_3, or a_3
    ''' on leave.
    ''' </summary>
    Private Sub cmdSetting_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSetting.MouseDown
        If SysInfo.SettingMode = True Then
            cmdSetting.Image = My.Resources.d_3
        ElseIf SysInfo.LockMode = True Then
            cmdSetting.Image = My.Resources.e_3
        Else
            cmdSetting.Image = My.Resources.c_3
        End If
    End Sub
    Private Sub cmdSetting_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSetting.MouseHover
        If SysInfo.SettingMode = True Then
            cmdSetting.Image = My.Resources.d_3
        ElseIf SysInfo.LockMode = True Then
            cmdSetting.Image = My.Resources.e_3
        Else
            cmdSetting.Image = My.Resources.c_3
        End If
    End Sub
    Private Sub cmdSetting_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSetting.MouseLeave
        If SysInfo.SettingMode = True Then
            cmdSetting.Image = My.Resources.b_3
        ElseIf SysInfo.LockMode = True Then
            cmdSetting.Image = My.Resources.e_3
        Else
            cmdSetting.Image = My.Resources.a_3
        End If
    End Sub
    Private Sub cmdSetting_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSetting.MouseUp
        If SysInfo.SettingMode = True Then
            cmdSetting.Image = My.Resources.d_3
        ElseIf SysInfo.LockMode = True Then
            cmdSetting.Image = My.Resources.e_3
        Else
            cmdSetting.Image = My.Resources.c_3
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an AVI file, starting in the recording folder, and passes an existing
    ''' file to SearchObj.ShellFile. The dialog is shown only outside settings and lock mode.
    ''' </summary>
    Private Sub cmdPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPlay.Click
        '//选择播放视频文件
        OpenFileDialog.FileName = ""
        OpenFileDialog.InitialDirectory = SysInfo.RecordPath
        OpenFileDialog.Title = "Select a recording file to playback"

        If SysInfo.SettingMode = False And SysInfo.LockMode = False Then
            OpenFileDialog.Filter = "AVI File(*.avi)|*.avi"
            If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The file is checked for existence after the dialog closes, and a missing file is
                ' silently skipped.
                If My.Computer.FileSystem.FileExists(OpenFileDialog.FileName) Then
                    SearchObj.ShellFile(OpenFileDialog.FileName)
                End If
            End If
        End If
    End Sub

    Private Sub cmdPlay_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPlay.EnabledChanged

    End Sub
End Class
End Namespace
