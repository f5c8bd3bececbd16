' Starts and shuts down the main form of a 16-camera viewer and lays out the camera panels. Load
' calls Init, which binds the 16 camera controls, their background panels and their skin controls
' into arrays indexed 0 to 15. Init then resets SysInfo and CamInfo defaults, reads the profiles,
' fills the status list, applies the view mode and pushes settings to every camera. Each ViewMode
' routine hides all 16 panels, then sizes and shows the ones for its layout, keeping Cambg,
' CamInfo preview sizes and the camera control's preview size in step. m_iCamNo starts as the
' identity and gives the camera index for each list or layout position. On close, the profiles are
' written and all cameras are stopped before any is disposed.
Option Strict Off
Option Explicit On

Imports System.Drawing.Bitmap

Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' m_bFirst is set True in Load and cleared on the first activation; later activations change
    ''' nothing here.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_bFirst Then
            m_bFirst = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close request. The firewall entry added at the end of Init is removed here
    ''' unless lock mode cancels the close.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Setting Cancel keeps the form open, so while LockMode is True neither FormClosed nor its
        ' camera shutdown runs.
        If SysInfo.LockMode = True Then
            e.Cancel = True
        Else
            'ระบบไม่อนุญาตแล้ว
            SearchObj.DeleteFirewallAllowedProgram(Me.Handle)
        End If

    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both flags are set before Init so that code reached from Init sees a first start.
        m_bFirstStart = True
        'สำหรับปิดเปิดครั้งแรก
        m_bFirst = True
        Init()
        ' These resets come after Init, so any values Init leaves on the full-screen form or on
        ' these flags are overwritten here.
        frmFullScreen.nnn = 0
        frmFullScreen.Visible = False
        m_bCameraReset = False
        m_bClose = False

    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim nCam As Integer
        ' m_bClose is raised and both timers stop before the profiles are written, so no timer
        ' tick changes state during shutdown.
        m_bClose = True
        tmrMotionText.Enabled = False
        tmrSchedule.Enabled = False
        ' Profiles are saved while the cameras are still live, so current view and camera settings
        ' are captured.
        WriteULViewProfile()
        WriteCameraProfile()
        frmFullScreen.Close()
        ' Every slot from 0 to 15 is stopped, whether or not a camera is assigned to it.
        For nCam = 0 To 15
            StopMusicFile(nCam)
            Cam(nCam).StopAudioListen()
            Cam(nCam).Stop()
        Next
        ' Disposal runs as a separate pass, so every camera has been stopped before the first
        ' Dispose call.
        For nCam = 0 To 15
            Cam(nCam).Dispose()
        Next

        ' SearchObj goes last; its firewall entry was already removed in FormClosing.
        SearchObj.Dispose()
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    ''' <summary>
    ''' Order matters here. The control arrays must be filled before PutViewHWnd reads them, and the
    ''' defaults must be set before the profile reads so that loaded values override them.
    ''' </summary>
    Public Sub Init()
        Dim iBuf As Integer

        Cam(0) = Cam0
        Cam(1) = Cam1
        Cam(2) = Cam2
        Cam(3) = Cam3
        Cam(4) = Cam4
        Cam(5) = Cam5
        Cam(6) = Cam6
        Cam(7) = Cam7
        Cam(8) = Cam8
        Cam(9) = Cam9
        Cam(10) = Cam10
        Cam(11) = Cam11
        Cam(12) = Cam12
        Cam(13) = Cam13
        Cam(14) = Cam14
        Cam(15) = Cam15

        Cambg(0) = vpCam0
        Cambg(1) = vpCam1
        Cambg(2) = vpCam2
        Cambg(3) = vpCam3
        Cambg(4) = vpCam4
        Cambg(5) = vpCam5
        Cambg(6) = vpCam6
        Cambg(7) = vpCam7
        Cambg(8) = vpCam8
        Cambg(9) = vpCam9
        Cambg(10) = vpCam10
        Cambg(11) = vpCam11
        Cambg(12) = vpCam12
        Cambg(13) = vpCam13
        Cambg(14) = vpCam14
        Cambg(15) = vpCam15

        skCam(0) = AxSkinForm0
        skCam(1) = AxSkinForm1
        skCam(2) = AxSkinForm2
        skCam(3) = AxSkinForm3
        skCam(4) = AxSkinForm4
        skCam(5) = AxSkinForm5
        skCam(6) = AxSkinForm6
        skCam(7) = AxSkinForm7
        skCam(8) = AxSkinForm8
        skCam(9) = AxSkinForm9
        skCam(10) = AxSkinForm10
        skCam(11) = AxSkinForm11
        skCam(12) = AxSkinForm12
        skCam(13) = AxSkinForm13
        skCam(14) = AxSkinForm14
        skCam(15) = AxSkinForm15


        For iBuf = 0 To 15
            ' All 16 skin controls load the same camera.skn from the application folder.
            skCam(iBuf).SkinPath = My.Application.Info.DirectoryPath + "\camera.skn"
        Next
        palCam.Visible = False
        palSetting.Visible = False

        SysInfo.ActiveCam = 0
        SysInfo.LastActiveCam = 0
        SysInfo.ViewMode = 0
        SysInfo.SettingMode = False
        SysInfo.FullScreenMode = False
        SysInfo.ScanMode = False
        SysInfo.LockMode = False
        SysInfo.LoginMode = 0
        SysInfo.AddCamWnd = False
        SysInfo.CamCount = 0
        SysInfo.LoginWnd = False
        SysInfo.ScanDelay = 2
        SysInfo.ScanIndex = 0
        SysInfo.MotionSensitivity = 50
        SysInfo.SnapshotPath = My.Application.Info.DirectoryPath
        Dim szPath As String
        ' Substring(Length - 1) takes the last character. For example, "C:\App" yields "p", so a
        ' backslash is appended to give "C:\App\". An empty path would make Substring throw.
        szPath = SysInfo.SnapshotPath.Substring(SysInfo.SnapshotPath.Length - 1)

        If szPath <> "\" Then
            SysInfo.SnapshotPath = SysInfo.SnapshotPath + "\"
        End If

        ' The camera profile path is fixed to Camera.ini beside the executable.
        SysInfo.Profile = My.Application.Info.DirectoryPath + "\Camera.ini"
        SysInfo.RecordPath = My.Application.Info.DirectoryPath
        SysInfo.FileSize = 20
        SysInfo.ReservedSpace = 1000
        SysInfo.RecycleSize = 1000
        SysInfo.EnableRecycle = False
        SysInfo.ProxyServerHost = ""
        SysInfo.ProxyServerPort = 8080
        SysInfo.EnableProxyServer = False
        SysInfo.BypassLocalIP = True

        SysInfo.MailFile = ""
        SysInfo.MailFrom = ""
        SysInfo.MailHost = ""
        SysInfo.MailID = ""
        SysInfo.MailPWD = ""
        SysInfo.MailSubject = ""
        SysInfo.MailTo = ""
        SysInfo.MailInterval = 5
        SysInfo.AdminID = ""
        SysInfo.AdminPWD = ""
        m_bBypassActive = False
        m_bBypassButton = False

        For iBuf = 0 To 15
            m_iTotalDatesSch(iBuf) = 0
        Next

        For iBuf = 0 To 15
            m_dStartDate(iBuf) = Now
            m_dStopDate(iBuf) = Now
        Next

        ' All 5376 schedule flags (indices 0 to 5375) start cleared.
        For iBuf = 0 To 5375
            m_bDaysSch(iBuf) = False
        Next

        For iBuf = 0 To 15

            CamInfo(iBuf).Sensitivity = 10
            CamInfo(iBuf).Alarm = False
            CamInfo(iBuf).AlarmType = 0
            CamInfo(iBuf).SendMail = False
            CamInfo(iBuf).TriggerOut = False
            CamInfo(iBuf).MusicFile = ""
            CamInfo(iBuf).MotionRecording = False
            CamInfo(iBuf).EnableRecycle = False
            CamInfo(iBuf).IsSendMail = False
            CamInfo(iBuf).LastSendMailTime = Now
            ' m_iCamNo starts as the identity mapping (position n shows camera n) until the
            ' profile reads change it.
            m_iCamNo(iBuf) = iBuf

            CamInfo(iBuf).RemoteHost = ""
            CamInfo(iBuf).Port = 0
            CamInfo(iBuf).UserName = ""
            CamInfo(iBuf).Password = ""
            CamInfo(iBuf).PrevViewhWnd = 0
            CamInfo(iBuf).PrevViewWidth = 0
            CamInfo(iBuf).PrevViewHeight = 0
            CamInfo(iBuf).IsAssign = False
            ' ViewMode1 and ViewMode2 use Index to choose which page of cameras to show.
            CamInfo(iBuf).Index = iBuf
            CamInfo(iBuf).MotionTextTime = Now
            CamInfo(iBuf).IsShowMotionText = False
            CamInfo(iBuf).IsListen = False
            CamInfo(iBuf).IsTalk = False
            CamInfo(iBuf).Sensitivity1 = 0
            CamInfo(iBuf).Sensitivity2 = 0
            CamInfo(iBuf).Sensitivity0 = 0

        Next
        lvAllCameraStatus.Columns.Add("IP Address", 100)
        lvAllCameraStatus.Columns.Add("Name", 110)
        lvAllCameraStatus.Columns.Add("Location", 110)
        lvAllCameraStatus.Columns.Add("Link", 80)
        lvAllCameraStatus.Columns.Add("Recording", 70)
        lvAllCameraStatus.Columns.Add("Recycle", 60)
        lvAllCameraStatus.Columns.Add("Motion", 60)
        lvAllCameraStatus.Columns.Add("Trig. In", 60)

        ' PutViewHWnd needs the Cam and Cambg arrays filled above; PutActiveBorder then marks slot
        ' 0, which was just made active.
        PutViewHWnd()
        PutActiveBorder(SysInfo.ActiveCam)
        InitSettingPage()
        ReadULViewProfile()
        ' The list is filled here only when ReadCameraProfile returns -1; any other result leaves
        ' lvAllCameraStatus empty until RefreshList runs.
        Dim iCount As Integer = ReadCameraProfile()
        lvAllCameraStatus.Items.Clear()
        If (iCount = -1) Then
            For iBuf = 0 To SysInfo.CamCount - 1
                lvAllCameraStatus.Items.Add(CamInfo(m_iCamNo(iBuf)).RemoteHost)
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(CamInfo(iBuf).Name)
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(CamInfo(iBuf).Location)
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("Connect...")
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
                lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("N/A")

            Next
        End If
        ' If the list has rows, the first one is selected; with no cameras, nothing is selected.
        If lvAllCameraStatus.Items.Count > 0 Then
            lvAllCameraStatus.Items(0).Selected = True
        End If
        ChangeViewMode(SysInfo.ViewMode)
        m_bRefreshList = False
        tmrTime.Enabled = True
        ' Settings are pushed for all 16 positions, not only the first CamCount, in m_iCamNo
        ' order.
        For iBuf = 0 To 15
            PutSettingToCamera(m_iCamNo(iBuf))
        Next
        lvAllCameraStatus.Select()
        bPoint = False

        tmrMotionText.Enabled = True
        ' With no cameras loaded, EmptyCameraMode gets False; with one or more, it gets True.
        If SysInfo.CamCount < 1 Then
            EmptyCameraMode(False)
        Else
            EmptyCameraMode(True)
        End If

        ' The firewall entry is tied to this window handle; FormClosing deletes it unless LockMode
        ' cancels the close.
        SearchObj.CreateFirewallAllowedProgram(Me.Handle)
        Dim szPath1 As String
        Dim szPath2 As String
        Dim bgPanel As System.Drawing.Bitmap
        ' This repeats the trailing-backslash check, then maps "\" to the platform separator,
        ' which leaves the path unchanged on Windows.
        szPath1 = My.Application.Info.DirectoryPath.Substring(My.Application.Info.DirectoryPath.Length - 1)
        If szPath1 <> "\" Then
            szPath2 = My.Application.Info.DirectoryPath + "\"
        Else
            szPath2 = My.Application.Info.DirectoryPath
        End If
        ' If logo.bmp is missing, the Bitmap constructor throws, and Init ends before tmrStart is
        ' enabled.
        bgPanel = New System.Drawing.Bitmap(szPath2.Replace("\", IO.Path.DirectorySeparatorChar) & "logo.bmp")
        ' Silver pixels in the logo become transparent so the panel background shows through.
        bgPanel.MakeTransparent(System.Drawing.Color.Silver)
        Panel1.BackgroundImage = bgPanel
        ' Only the local reference is cleared; the panel keeps the bitmap as its BackgroundImage.
        bgPanel = Nothing

        tmrStart.Enabled = True

    End Sub

    ''' <summary>
    ''' Everything here is appended, and only cboCameraOfMotion is cleared, so a second call would
    ''' duplicate the tree nodes, list columns, schedule rows and alarm types.
    ''' </summary>
    Public Sub InitSettingPage()

        ' Six top-level nodes are added; nodes 0, 1 and 2 each get one child and are expanded.
        tvSetting.Nodes.Add("Camera List")
        tvSetting.Nodes(0).Nodes.Add("Camera Configuration")
        tvSetting.Nodes.Add("Recording Configuration")
        tvSetting.Nodes(1).Nodes.Add("Schedule-Recording Configuration")
        tvSetting.Nodes.Add("Motion Configuration")
        tvSetting.Nodes(2).Nodes.Add("EMail Configuration")
        tvSetting.Nodes.Add("Account")
        tvSetting.Nodes.Add("Other")
        tvSetting.Nodes.Add("About")
        tvSetting.Nodes(0).Expand()
        tvSetting.Nodes(1).Expand()
        tvSetting.Nodes(2).Expand()
        lvCamList.View = View.Details
        lvCamList.Columns.Add("IP Address", 115)
        lvCamList.Columns.Add("Camera name", 135)
        lvCamList.Columns.Add("MAC Address", 115)

        lvCameraConfig.View = View.Details
        lvCameraConfig.Columns.Add("IP Address", 115)
        lvCameraConfig.Columns.Add("Camera name", 135)
        lvCameraConfig.Columns.Add("Location", 115)

        lvDatesSchedule.Columns.Add("No.", 50)
        lvDatesSchedule.Columns.Add("Start time", 150)
        lvDatesSchedule.Columns.Add("Stop time", 150)

        ' Two half-hour rows are added per hour, 48 in all. Str adds a leading space that Trim
        ' removes. For i = 9 the rows are "09:00-09:30" and "09:30-10:00", where PadLeft leaves
        ' "10" as it is. For i = 23 the second row wraps to "23:30-00:00".
        For i As Integer = 0 To 23
            If i < 10 Then
                Dim sTime As String = "0" & Trim(Str(i)) & ":00-" & "0" & Trim(Str(i)) & ":30"
                lvDaysSchedule.Items.Add(sTime)
                sTime = "0" & Trim(Str(i)) & ":30-" & Trim(Str(i + 1)).PadLeft(2, "0"c) & ":00"
                lvDaysSchedule.Items.Add(sTime)
            Else
                Dim sTime As String = Trim(Str(i)) & ":00-" & Trim(Str(i)) & ":30"
                lvDaysSchedule.Items.Add(sTime)
                If i = 23 Then
                    sTime = Trim(Str(i)) & ":30-" & "00:00"
                Else
                    sTime = Trim(Str(i)) & ":30-" & Trim(Str(i + 1)) & ":00"
                End If

                lvDaysSchedule.Items.Add(sTime)
            End If
        Next i

        cboCameraOfMotion.Items.Clear()
        cboAlarmType.Items.Add("Beep")
        cboAlarmType.Items.Add("Music")

    End Sub

    ''' <summary>
    ''' Each camera renders into its own background panel's window. Reading Handle creates the
    ''' panel's window if it does not exist yet.
    ''' </summary>
    Public Sub PutViewHWnd()
        Dim bIndex As Integer
        For bIndex = 0 To 15

            Cam(bIndex).PreviewHWND = CInt(Cambg(bIndex).Handle)

        Next
    End Sub
    ''' <summary>
    ''' Rows are rebuilt in m_iCamNo order with host and name; every other cell is set to a single
    ''' space.
    ''' </summary>
    Public Sub RefreshList()
        Dim lvIndex, iCam As Integer
        lvAllCameraStatus.Items.Clear()
        For lvIndex = 0 To SysInfo.CamCount - 1
            iCam = m_iCamNo(lvIndex)
            lvAllCameraStatus.Items.Add(CamInfo(iCam).RemoteHost)
            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(CamInfo(iCam).Name)
            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
            lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")

        Next
    End Sub
    ''' <summary>
    ''' Mode 0 shows one camera, 1 a 2x2 page and 2 a 3x3 page; 3 goes to ViewMode3. Mode 4 and any
    ''' other value change no layout. In every case the bypass flag is raised and the active border
    ''' is redrawn.
    ''' </summary>
    Public Sub ChangeViewMode(ByVal iMode As Integer)

        Select Case iMode
            Case 0
                ViewMode0(SysInfo.ActiveCam)
            Case 1
                ViewMode1(SysInfo.ActiveCam)
            Case 2
                ViewMode2(SysInfo.ActiveCam)
            Case 3
                ViewMode3(SysInfo.ActiveCam)
            Case 4
        End Select
        m_bBypassActive = True

        PutActiveBorder(SysInfo.ActiveCam)

    End Sub
    ''' <summary>
    ''' iCam is used directly, not through m_iCamNo, and its panel is shown alone at 640x480 from
    ''' (10,10).
    ''' </summary>
    Public Sub ViewMode0(ByVal iCam As Integer)
        Dim b As Integer

        For b = 0 To 15
            Cambg(b).Visible = False
        Next

        Cambg(iCam).Width = 640
        Cambg(iCam).Height = 480
        Cambg(iCam).Left = 10
        Cambg(iCam).Top = 10

        CamInfo(iCam).PrevViewWidth = 640
        CamInfo(iCam).PrevViewHeight = 480

        Cam(iCam).PreviewWidth = 640
        Cam(iCam).PreviewHeight = 480

        Cambg(iCam).Visible = True

    End Sub
    Public Sub ViewMode1(ByVal iCam As Integer)
        Dim b As Integer
        Dim cBeginCam As Integer
        Dim cCam As Integer

        For b = 0 To 15
            Cambg(b).Visible = False
        Next

        ' The page is chosen from the camera's Index, not from iCam. For example, Index 6 selects
        ' page start 4, so positions 4 to 7 are shown through m_iCamNo. An Index outside 0 to 15
        ' leaves the start at 0.
        Dim Index As Integer = CamInfo(iCam).Index
        Select Case Index
            Case 0 To 3
                cBeginCam = 0
            Case 4 To 7
                cBeginCam = 4
            Case 8 To 11
                cBeginCam = 8
            Case 12 To 15
                cBeginCam = 12
        End Select

        ' A 2x2 grid of 320x240 tiles with a 6-pixel gap: columns at 7 and 333 (7 + 320 + 6), rows
        ' at 7 and 253 (7 + 240 + 6).
        For b = 0 To 3
            cCam = m_iCamNo(cBeginCam)
            Select Case b
                Case 0
                    Cambg(cCam).Left = 7
                    Cambg(cCam).Top = 7
                Case 1
                    Cambg(cCam).Left = 333
                    Cambg(cCam).Top = 7
                Case 2
                    Cambg(cCam).Left = 7
                    Cambg(cCam).Top = 253
                Case 3
                    Cambg(cCam).Left = 333
                    Cambg(cCam).Top = 253
            End Select
            Cambg(cCam).Width = 320
            Cambg(cCam).Height = 240
            CamInfo(cCam).PrevViewWidth = 320
            CamInfo(cCam).PrevViewHeight = 240

            Cam(cCam).PreviewWidth = 320
            Cam(cCam).PreviewHeight = 240
            Cambg(cCam).Visible = True
            cBeginCam = cBeginCam + 1
            ' In this layout the wrap only happens after the last tile of the 12 to 15 page, so it
            ' never changes which cameras are shown.
            If cBeginCam > 15 Then cBeginCam = 0

        Next b

    End Sub

    Public Sub ViewMode2(ByVal iCam As Integer)
        Dim b As Integer
        Dim cBeginCam As Integer
        Dim cCam As Integer

        For b = 0 To 15
            Cambg(b).Visible = False
        Next

        Dim Index As Integer = CamInfo(iCam).Index
        ' There are two pages of nine. For Index 12 the start is 9, so positions 9 to 15 fill the
        ' first seven tiles, and the wrap below fills the last two with positions 0 and 1.
        Select Case Index
            Case 0 To 8
                cBeginCam = 0
            Case 9 To 15
                cBeginCam = 9
        End Select

        ' A 3x3 grid of 213x160 tiles: columns 218 pixels apart (5, 223, 441) and rows 165 pixels
        ' apart (5, 170, 335).
        For b = 0 To 8
            cCam = m_iCamNo(cBeginCam)
            Select Case b
                Case 0
                    Cambg(cCam).Left = 5
                    Cambg(cCam).Top = 5

                Case 1
                    Cambg(cCam).Left = 223
                    Cambg(cCam).Top = 5
                Case 2
                    Cambg(cCam).Left = 441
                    Cambg(cCam).Top = 5
                Case 3
                    Cambg(cCam).Left = 5
                    Cambg(cCam).Top = 170
                Case 4
                    Cambg(cCam).Left = 223
                    Cambg(cCam).Top = 170
                Case 5
                    Cambg(cCam).Left = 441
                    Cambg(cCam).Top = 170

                Case 6
                    Cambg(cCam).Left = 5
                    Cambg(cCam).Top = 335
                Case 7
                    Cambg(cCam).Left = 223
                    Cambg(cCam).Top = 335
                Case 8
                    Cambg(cCam).Left = 441
                    Cambg(cCam).Top = 335

            End Select
            Cambg(cCam).Width = 213
            Cambg(cCam).Height = 160
            CamInfo(cCam).PrevViewWidth = 213
            CamInfo(cCam).PrevViewHeight = 160

            Cam(cCam).PreviewWidth = 213
            Cam(cCam).PreviewHeight = 160
            Cambg(cCam).Visible = True
            cBeginCam = cBeginCam + 1
            ' Wrapping past 15 back to 0 lets the second page fill all nine tiles, although only
            ' seven positions remain after 9.
            If cBeginCam > 15 Then cBeginCam = 0

        Next b

    End Sub

End Class
End Namespace
