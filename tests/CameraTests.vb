Public Class CameraTests
    ''' <summary>Raises a camera event the way the control does, for events no user action makes quickly.</summary>
    Private Shared Sub CameraEvent(ByVal slot As Integer, ByVal param1 As Integer, ByVal param2 As Integer)
        ' The handler is looked up by slot, so slot 0 reaches Cam0_CameraEvent; it is private,
        ' hence the non-public instance binding flags.
        Dim handler As MethodInfo = GetType(frmMain).GetMethod("Cam" & slot & "_CameraEvent", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' It runs on the UI thread with the slot's control as sender and the two numbers packed
        ' into the control's own event arguments, as the control would pass them.
        OnUi(Sub() handler.Invoke(Main, {Main.Cam(slot), New AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent(param1, param2)}))
    End Sub

    ''' <summary>Lets the ten-minute start timer tick now, which reads the cameras' motion sensitivities.</summary>
    Private Shared Sub ReadMotionSensitivities()
        OnUi(Sub()
                 ' Zeroed first, so the wait below can only succeed after a fresh tick has stored
                 ' the value.
                 CamInfo(0).Sensitivity0 = 0
                 ' A 100 ms interval makes the timer tick almost at once instead of after ten
                 ' minutes.
                 Main.tmrStart.Interval = 100
             End Sub)
        ' 50 is what the tick stores for the first camera here; seeing it proves the tick has run.
        WaitUntil(Function() CamInfo(0).Sensitivity0 = 50)
        ' 60 * 10000 ms is 600,000 ms, ten minutes, so the timer does not tick again during the
        ' test.
        OnUi(Sub() Main.tmrStart.Interval = 60 * 10000)
    End Sub

    <Fact>
    Public Sub SavedCamerasShowLiveVideoAndLinkStatus()
        Dim a As StandIn.CameraServer = Camera(), b As StandIn.CameraServer = Camera()
        ' Both cameras are listed with the password admin, which brings both links up, as the
        ' On-Link checks show.
        UseCameras("admin", a, b)
        Click(Main.cmdViewMode4)
        WaitUntil(Function() Main.vpCam0.BackgroundImage IsNot Nothing AndAlso Main.vpCam1.BackgroundImage IsNot Nothing)
        ' Column 3 of the status list is the link state.
        Assert.Equal("On-Link", Status(0, 3))
        Assert.Equal("On-Link", Status(1, 3))

        ' A list of only camera a with a wrong password replaces the two-camera list; its link
        ' turns Unauthorized and its tile gets no image.
        UseCameras("wrong", a)
        WaitUntil(Function() Main.lvAllCameraStatus.Items(0).SubItems(3).Text = "Unauthorized")
        Assert.Null(OnUi(Function() Main.vpCam0.BackgroundImage))
    End Sub

    <Fact>
    Public Sub ViewButtonsLayOutTheTiles()
        UseCameras("admin", Camera(), Camera())
        Click(Main.cmdViewMode4)
        ' In the 4-up view each tile is 320 x 240, so two by two fill 640 x 480; a fifth tile is
        ' hidden.
        Assert.Equal(New Rectangle(333, 7, 320, 240), OnUi(Function() Main.vpCam1.Bounds))
        Assert.False(OnUi(Function() Main.vpCam4.Visible))
        Click(Main.cmdViewMode9)
        ' Nine tiles of 213 x 160 make 639 x 480 in a three by three grid; tile 8 shows and tile 9
        ' does not.
        Assert.Equal(New Rectangle(441, 5, 213, 160), OnUi(Function() Main.vpCam2.Bounds))
        Assert.True(OnUi(Function() Main.vpCam8.Visible AndAlso Not Main.vpCam9.Visible))
        Click(Main.cmdViewMode16)
        ' Sixteen 160 x 120 tiles again fill 640 x 480; the last tile's bounds are polled for up
        ' to 3 s instead of read once.
        WaitUntil(Function() Main.vpCam15.Bounds = New Rectangle(496, 376, 160, 120), 3)
        Click(Main.cmdViewMode1)
        ' The 1-up view gives tile 0 the whole 640 x 480, and the control previews 640 pixels
        ' wide.
        Assert.Equal(New Rectangle(10, 10, 640, 480), OnUi(Function() Main.vpCam0.Bounds))
        Assert.False(OnUi(Function() Main.vpCam1.Visible))
        Assert.Equal(640, OnUi(Function() Main.Cam0.PreviewWidth))
    End Sub

    <Fact>
    Public Sub FullScreenTakesTheVideoAndEscapeBringsItBack()
        UseCameras("admin", Camera())
        Click(Main.cmdViewMode1)
        Click(Main.cmdViewModeFull)
        ' The full-screen view is a separate form, found among the open forms; the main window
        ' hides while it shows.
        Dim full As frmFullScreen = OnUi(Function() Application.OpenForms.OfType(Of frmFullScreen)().First())
        Assert.False(OnUi(Function() Main.Visible))
        WaitUntil(Function() full.vpCam0.BackgroundImage IsNot Nothing)
        ' Escape is delivered through the form's protected OnKeyDown, as a key press would arrive.
        OnUi(Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(full, {New KeyEventArgs(Keys.Escape)}))
        Assert.True(OnUi(Function() Main.Visible AndAlso Not full.Visible))
        ' Back in the main window, its tile 0 must receive frames again.
        WaitUntil(Function() Main.vpCam0.BackgroundImage IsNot Nothing)
    End Sub

    <Fact>
    Public Sub TileClickAndListSelectionChooseTheActiveCameraAndTalkFollows()
        UseCameras("admin", Camera(), Camera())
        Click(Main.cmdViewMode4)
        ' Clicking tile 1 in the 4-up view makes slot 1 active and selects its list row; Talk is
        ' then pressed for it.
        Click(Main.vpCam1)
        Click(Main.cmdTalk)
        Assert.Equal(1, OnUi(Function() SysInfo.ActiveCam))
        Assert.True(OnUi(Function() Main.lvAllCameraStatus.Items(1).Selected))
        Using tile As New Bitmap(320, 240)
            ' The tile is drawn into a bitmap to read its pixels; the one at x = 1, halfway down
            ' (y = 120 of 240), lies on the left edge and must be red, marking the active tile.
            OnUi(Sub() Main.vpCam1.DrawToBitmap(tile, New Rectangle(0, 0, 320, 240)))
            Assert.Equal(Color.Red.ToArgb(), tile.GetPixel(1, 120).ToArgb())
        End Using
        ' Selecting list row 0 moves the active camera back to 0, and camera 1's talk is then off.
        OnUi(Sub() Main.lvAllCameraStatus.Items(0).Selected = True)
        Assert.Equal(0, OnUi(Function() SysInfo.ActiveCam))
        Assert.False(OnUi(Function() CamInfo(1).IsTalk))
        Click(Main.cmdTalk)
        Assert.True(OnUi(Function() CamInfo(0).IsTalk))
        ' Talk toggles, so this second press on camera 0 ends talk again.
        Click(Main.cmdTalk)
    End Sub

    <Fact>
    Public Sub RecordTogglesAVideoFileOfTheActiveCamera()
        Dim a As StandIn.CameraServer = Camera()
        UseCameras("admin", a)
        Click(Main.cmdRecord)
        ' Column 4 is the recording state.
        Assert.Equal("REC", Status(0, 4))
        ' Two seconds of recording give the file time to fill before recording stops.
        Threading.Thread.Sleep(2000)
        Click(Main.cmdRecord)
        Assert.Equal("", Status(0, 4))
        ' Single also fails the test if the presses made more than one file.
        Dim avi As String = Files(a, "NormalRecordingFile", "*.avi").Single()
        WaitUntil(Function() New IO.FileInfo(avi).Length > 1000)
        ' An AVI file is a RIFF container, so its first four bytes read RIFF.
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(avi), 0, 4))
    End Sub

    <Fact>
    Public Sub CameraRecordingEventsRestartAFinishedFileAndStopOnAFullDisk()
        Dim a As StandIn.CameraServer = Camera()
        UseCameras("admin", a)
        Click(Main.cmdRecord)
        WaitUntil(Function() Files(a, "NormalRecordingFile", "*.avi").Length = 1)
        ' Event (1, 2) during recording makes a second AVI appear while IsRecord stays true.
        CameraEvent(0, 1, 2)
        WaitUntil(Function() Files(a, "NormalRecordingFile", "*.avi").Length = 2)
        Assert.True(OnUi(Function() CamInfo(0).IsRecord))
        ' Event (1, 1) ends recording and shows Disk full in the recording column.
        CameraEvent(0, 1, 1)
        Assert.False(OnUi(Function() CamInfo(0).IsRecord))
        Assert.Equal("Disk full", Status(0, 4))
    End Sub

    <Fact>
    Public Sub RecordAllStartsEveryCamera()
        Dim a As StandIn.CameraServer = Camera(), b As StandIn.CameraServer = Camera()
        UseCameras("admin", a, b)
        Click(Main.cmdAllRecord)
        Assert.True(OnUi(Function() CamInfo(0).IsRecord AndAlso CamInfo(1).IsRecord))
        Assert.Equal("REC", Status(1, 4))
        WaitUntil(Function() Files(a, "NormalRecordingFile", "*.avi").Length = 1 AndAlso Files(b, "NormalRecordingFile", "*.avi").Length = 1)
    End Sub

    <Fact>
    Public Sub SnapshotWritesAJpegOfTheActiveCamera()
        Dim a As StandIn.CameraServer = Camera()
        UseCameras("admin", a)
        ' The tile has a frame before the snapshot is taken; the JPEG goes to the camera's
        ' SnapshotFile folder.
        WaitUntil(Function() Main.vpCam0.BackgroundImage IsNot Nothing)
        Click(Main.cmdSnapshot)
        WaitUntil(Function() Files(a, "SnapshotFile", "*.jpg").Length = 1)
    End Sub

    <Fact>
    Public Sub ListenMakesTheActiveCameraHeardAndAgainNot()
        Dim a As StandIn.CameraServer = Camera()
        UseCameras("admin", a)
        Dim before As Integer = Said().Length, sayer As String = "ULV 127.0.0.1:" & a.Port & ": "
        Click(Main.cmdAudio)
        Assert.True(OnUi(Function() CamInfo(0).IsListen))
        Assert.Contains(sayer & "heard" & Environment.NewLine, Said().Substring(before))
        Click(Main.cmdAudio)
        Assert.False(OnUi(Function() CamInfo(0).IsListen))
        ' Searching from the same start still includes the heard line; this check needs the no
        ' longer heard line as well.
        Assert.Contains(sayer & "no longer heard" & Environment.NewLine, Said().Substring(before))
    End Sub

    <Fact>
    Public Sub TalkTogglesAndAnUnreachableCameraSaysSo()
        Dim a As StandIn.CameraServer = Camera()
        UseCameras("admin", a)
        Click(Main.cmdTalk)
        Assert.True(OnUi(Function() CamInfo(0).IsTalk))
        Click(Main.cmdTalk)
        Assert.False(OnUi(Function() CamInfo(0).IsTalk))
        a.Stop()
        Dim talk As IAsyncResult = ClickLater(Main.cmdTalk)
        Assert.Equal("Failed to connect camera.", Answer("OK"))
        Done(talk)
        Assert.False(OnUi(Function() CamInfo(0).IsTalk))
    End Sub

    <Fact>
    Public Sub MotionShowsMDBeepsRecordsAndMailsOnce()
        ' A new folder per run, named by ticks, so the first file in it is this run's mail.
        Dim mailDir As String = IO.Path.Combine(Dir, "mail" & Now.Ticks)
        Dim mail As StandIn.MailServer = StandIn.MailServer.Start(0, mailDir)
        ' The first mail goes to a server that never answers, so that its send stays open.
        Dim held As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Started on port 0, so a free port is chosen; it is read back below as the mail host.
        held.Start()
        Dim a As StandIn.CameraServer = Camera()
        UseCameras("admin", a)
        Page("EMail Configuration")
        OnUi(Sub()
                 Main.txtMailHost.Text = "127.0.0.1:" & CType(held.LocalEndpoint, Net.IPEndPoint).Port
                 Main.txtMailFrom.Text = "cam@example.org"
                 Main.txtMailTo.Text = "me@example.org"
             End Sub)
        Click(Main.btnApplyMail)
        Page("Motion Configuration")
        OnUi(Sub()
                 Main.chkAlarm.Checked = True
                 ' Alarm type 0 is the beep, as the SearchDev: beep line below shows.
                 Main.cboAlarmType.SelectedIndex = 0
                 Main.chkMotionRecording.Checked = True
                 Main.chkSendMail.Checked = True
             End Sub)
        Click(Main.btnApplyMotion)
        ' Apply writes these choices to the profile file named by SysInfo.Profile.
        Dim profile As String = IO.File.ReadAllText(OnUi(Function() SysInfo.Profile))
        Assert.Contains("Alarm=True", profile)
        Assert.Contains("MotionRecording=True", profile)
        Assert.Contains("SendMail=True", profile)
        LeaveSettings()
        ' The sensitivity is read before motion is raised.
        ReadMotionSensitivities()

        a.Motion = True
        ' Column 6 shows MD while motion lasts.
        WaitUntil(Function() Main.lvAllCameraStatus.Items(0).SubItems(6).Text = "MD")
        WaitUntil(Function() Said().Contains("SearchDev: beep") AndAlso CamInfo(0).IsMotionRecord)
        ' Pending turns true once the program connects to the silent listener for the first mail.
        WaitUntil(Function() held.Pending())
        Using first As Net.Sockets.TcpClient = held.AcceptTcpClient()
            Threading.Thread.Sleep(3000)
            Assert.False(held.Pending(), "a second mail while the first is being sent")
            OnUi(Sub() SysInfo.MailHost = "127.0.0.1:" & mail.Port)
        End Using
        held.Stop()
        WaitUntil(Function() mail.Received >= 1, 20)
        a.Motion = False
        Assert.Contains("jpg", IO.File.ReadAllText(IO.Directory.GetFiles(mailDir).First()), StringComparison.OrdinalIgnoreCase)
        ' After motion ends, motion recording stops within 30 s and the motion column empties.
        WaitUntil(Function() Not CamInfo(0).IsMotionRecord, 30)
        Assert.Equal("", Status(0, 6))
        Assert.NotEmpty(Files(a, "MotionRecordingFile", "*.avi"))
        mail.Stop()
    End Sub

    <Fact>
    Public Sub MusicAlarmPlaysTheChosenFileWhileMotionLasts()
        Dim music As String = IO.Path.Combine(Dir, "alarm.wav")
        ' New Byte(43) is 44 zero bytes; only the file's path is checked, in the profile and in
        ' the printed lines.
        IO.File.WriteAllBytes(music, New Byte(43) {})
        Dim a As StandIn.CameraServer = Camera()
        UseCameras("admin", a)
        Page("Motion Configuration")
        OnUi(Sub()
                 Main.chkAlarm.Checked = True
                 ' Alarm type 1 plays a music file, chosen through the browse dialog below.
                 Main.cboAlarmType.SelectedIndex = 1
             End Sub)
        ' Browse opens a modal open dialog, so the click is queued with ClickLater and answered
        ' with the path.
        Dim browse As IAsyncResult = ClickLater(Main.btnAlarmBrowse)
        AnswerFile(music)
        Done(browse)
        Click(Main.btnApplyMotion)
        Dim profile As String = IO.File.ReadAllText(OnUi(Function() SysInfo.Profile))
        ' The trailing vbCrLf makes each check match a whole value, so AlarmType=10 would not
        ' pass.
        Assert.Contains("AlarmType=1" & vbCrLf, profile)
        Assert.Contains("MusicFile=" & music & vbCrLf, profile)
        LeaveSettings()
        ReadMotionSensitivities()

        a.Motion = True
        WaitUntil(Function() Said().Contains("SearchDev: playing music " & music))
        a.Motion = False
        ' The stop line may come up to 20 s after motion ends.
        WaitUntil(Function() Said().Contains("SearchDev: stopped music " & music), 20)
    End Sub
End Class
