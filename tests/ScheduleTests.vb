' Date-range and weekly schedule recording, recording configuration and recycling, and the
' slot/position mix-ups after a deletion.
Public Class ScheduleTests
    ''' <summary>
    ''' Text of the settings tree node that opens the schedule page.
    ''' </summary>
    Private Const SchedulePage As String = "Schedule-Recording Configuration"

    <Fact>
    Public Sub DateRangeScheduleRecordsInsideTheRange()
        Dim a As StandIn.CameraServer = Cameras(1)(0)
        Page(SchedulePage)
        Dim add As IAsyncResult = ClickLater(Main.BtnAddDatesSchedule)
        Dim dlg As frmAddDateSchedule = DateDialog()
        ' A range from now to two minutes on, so recording should start at once; the dialog takes
        ' each end as a date plus an hour and a minute.
        Dim start As Date = Now, finish As Date = start.AddMinutes(2)
        OnUi(Sub()
                 dlg.dtpStart.Value = start.Date
                 dlg.nudStartHour.Value = start.Hour
                 dlg.nudStartMinute.Value = start.Minute
                 dlg.dtpStop.Value = finish.Date
                 dlg.nudStopHour.Value = finish.Hour
                 dlg.nudStopMinute.Value = finish.Minute
                 dlg.btnOK.PerformClick()
             End Sub)
        ' OK closes the dialog, which ends the queued click.
        Done(add)
        Assert.Equal(1, OnUi(Function() Main.lvDatesSchedule.Items.Count))
        Click(Main.btnApplySchedule)
        LeaveSettings()
        ' Up to 5 s for the schedule to start recording and show REC.
        WaitUntil(Function() CamInfo(0).IsScheduleRecord AndAlso Main.lvAllCameraStatus.Items(0).SubItems(4).Text = "REC", 5)
        Assert.NotEmpty(Files(a, "NormalRecordingFile", "*.avi"))

        ' The range is over once its stop time has passed.
        OnUi(Sub() m_dStopDate(ScheduleInfo(0).Index) = Now.AddMinutes(-1))
        ' With the stored stop time one minute back, recording must end within 5 s.
        WaitUntil(Function() Not CamInfo(0).IsScheduleRecord, 5)
        Assert.Equal("", Status(0, 4))
        Drop(a)
    End Sub

    <Fact>
    Public Sub RefusedDateRangeIsNotAddedWhenTheDialogIsClosed()
        Dim a As StandIn.CameraServer = Cameras(1)(0)
        Page(SchedulePage)
        Dim rows As Integer = OnUi(Function() Main.lvDatesSchedule.Items.Count)
        Dim add As IAsyncResult = ClickLater(Main.BtnAddDatesSchedule)
        Dim dlg As frmAddDateSchedule = DateDialog()
        ' A stop day one day before the start day is refused.
        OnUi(Sub() dlg.dtpStop.Value = dlg.dtpStart.Value.AddDays(-1))
        ' OK opens a message box over the dialog, so this click is queued too.
        Dim ok As IAsyncResult = Later(Sub() dlg.btnOK.PerformClick())
        Assert.Equal("Invalid schedule .", Answer("OK"))
        Done(ok)
        ' After the message the dialog stays open; closing it ends the Add click without a new
        ' row.
        Assert.True(OnUi(Function() dlg.Visible))
        OnUi(Sub() dlg.Close())
        Done(add)
        Assert.Equal(rows, OnUi(Function() Main.lvDatesSchedule.Items.Count))
        LeaveSettings()
        Drop(a)
    End Sub

    <Fact>
    Public Sub WeeklyGridRecordsInTheTickedHalfHour()
        Dim a As StandIn.CameraServer = Cameras(1)(0)
        ' Near the end of a half hour (10:29:57, say) the test sleeps 6 s into the next one, so
        ' the slot ticked below is still current when the schedule checks it.
        If Now.Minute Mod 30 = 29 AndAlso Now.Second > 54 Then Threading.Thread.Sleep(6000)
        ' DayOfWeek counts from Sunday = 0, and HalfHour gives 0 to 47; Tuesday 14:45 is day 2,
        ' half 29.
        Dim today As Integer = Now.DayOfWeek, half As Integer = HalfHour()
        Page(SchedulePage)
        OnUi(Sub()
                 Main.tabSchedule.SelectedIndex = 1
                 Main.tabDaysSchedule.SelectedIndex = today
                 ' Tab 1 holds the weekly grid, with one tab per weekday and one row per half
                 ' hour.
                 Main.lvDaysSchedule.Items(half).Checked = True
             End Sub)
        ' Fetch copies the day's ticks, Clear removes them and Paste puts them back, as the two
        ' checks show.
        Click(Main.btnFetchTemp)
        Click(Main.btnClearTemp)
        Assert.False(OnUi(Function() Main.lvDaysSchedule.Items(half).Checked))
        Click(Main.btnPasteTemp)
        Assert.True(OnUi(Function() Main.lvDaysSchedule.Items(half).Checked))
        Click(Main.btnApplySchedule)
        LeaveSettings()
        WaitUntil(Function() CamInfo(0).IsScheduleRecord AndAlso Main.lvAllCameraStatus.Items(0).SubItems(4).Text = "REC", 5)
        Assert.NotEmpty(Files(a, "NormalRecordingFile", "*.avi"))

        ' The half hour is over: it was the one before now (yesterday's last one just after
        ' midnight), and the current one is not ticked.
        OnUi(Sub()
                 ' Each day has 48 entries, so Tuesday 14:45 is entry 2 * 48 + 29 = 125.
                 m_bDaysSch(today * 48 + half) = False
                 If half > 0 Then
                     ScheduleInfo(0).IndexoOfDay = half - 1
                 Else
                     ' (today + 6) Mod 7 is yesterday: Sunday 0 gives Saturday 6.
                     ScheduleInfo(0).DayOfWeek = (today + 6) Mod 7
                     ScheduleInfo(0).IndexoOfDay = 47
                 End If
             End Sub)
        WaitUntil(Function() Not CamInfo(0).IsScheduleRecord, 5)
        Assert.Equal("", Status(0, 4))
        Drop(a)
    End Sub

    <Fact>
    Public Sub WeeklyRecordingStartedInADaysLastHalfHourStopsWhenTheDayIsOver()
        Dim a As StandIn.CameraServer = Cameras(1)(0)
        Dim today As Integer = Now.DayOfWeek, half As Integer = HalfHour()
        ' Ticking the entry directly, without the settings page, is enough for the schedule to
        ' start recording.
        OnUi(Sub() m_bDaysSch(today * 48 + half) = True)
        WaitUntil(Function() CamInfo(0).IsScheduleRecord, 5)
        ' As if it had started yesterday at 23:30 and the clock had passed midnight.
        OnUi(Sub()
                 m_bDaysSch(today * 48 + half) = False
                 ScheduleInfo(0).DayOfWeek = (today + 6) Mod 7
                 ScheduleInfo(0).IndexoOfDay = 47
             End Sub)
        ' A slot of a day that has ended must not keep recording, and the status clears.
        WaitUntil(Function() Not CamInfo(0).IsScheduleRecord AndAlso Main.lvAllCameraStatus.Items(0).SubItems(4).Text = "", 5)
        Drop(a)
    End Sub

    <Fact>
    Public Sub ScheduledStartIsRefusedWhileTheCameraFolderIsOverItsQuota()
        Dim cams As StandIn.CameraServer() = Cameras(2), b As StandIn.CameraServer = cams(1)
        ' One MB over the recycle size puts camera b's folder over its quota before the schedule
        ' starts.
        Sparse(CameraFolder(b), "full.avi", OnUi(Function() SysInfo.RecycleSize) + 1)
        Try
            OnUi(Sub()
                     ' Date row 5 is used with slot 1's count, the same pairing as the deletion
                     ' test below; a range from a minute ago to five minutes on is active now.
                     m_dStartDate(5) = Now.AddMinutes(-1)
                     m_dStopDate(5) = Now.AddMinutes(5)
                     m_iTotalDatesSch(1) = 1
                 End Sub)
            WaitUntil(Function() Main.lvAllCameraStatus.Items(1).SubItems(4).Text = "Disk full", 5)
            ' 1.5 s more lets later schedule checks run, and none may start recording.
            Threading.Thread.Sleep(1500)
            Assert.False(OnUi(Function() CamInfo(1).IsScheduleRecord))
            Assert.Equal("Disk full", Status(1, 4))
            ' Camera 0 has no range and stays idle.
            Assert.Equal("", Status(0, 4))
            Assert.Empty(Files(b, "NormalRecordingFile", "*.avi"))
        Finally
            ' Clearing the count, and ending the range if recording began anyway, keeps this
            ' schedule out of later tests.
            OnUi(Sub() m_iTotalDatesSch(1) = 0)
            If OnUi(Function() CamInfo(1).IsScheduleRecord) Then
                OnUi(Sub() m_dStopDate(5) = Now.AddMinutes(-1))
                WaitUntil(Function() Not CamInfo(1).IsScheduleRecord, 5)
            End If
            Drop(cams)
        End Try
    End Sub

    <Fact>
    Public Sub RecordingConfigurationIsAppliedAndSaved()
        Dim a As StandIn.CameraServer = Cameras(1)(0)
        Dim folder As String = IO.Path.Combine(Dir, "RecSched")
        IO.Directory.CreateDirectory(folder)
        Page("Recording Configuration")
        Dim browse As IAsyncResult = ClickLater(Main.btnRecodPathBrowse)
        ' AnswerFolder walks the folder dialog, and the chosen path must then show in the label.
        AnswerFolder(folder)
        Done(browse)
        Try
            Assert.Equal(folder, OnUi(Function() Main.lblRecordPath.Text))
            OnUi(Sub()
                     ' File size index 1 gives 40, with a recycle size of 2000 and recycling on
                     ' for the first camera.
                     Main.cboFileSize.SelectedIndex = 1
                     Main.nudRecycleSize.Value = 2000
                     Main.chkRecycle1.Checked = True
                 End Sub)
            Click(Main.btnApplyRecording)
            Assert.Equal(folder, OnUi(Function() SysInfo.RecordPath))
            Assert.Equal(40, OnUi(Function() SysInfo.FileSize))
            Assert.Equal(2000L, OnUi(Function() SysInfo.RecycleSize))
            ' Each camera records into its own folder under the new path: host and port joined by
            ' an underscore, then NormalRecordingFile.
            Assert.Equal(folder & "\127.0.0.1_" & a.Port & "\NormalRecordingFile", OnUi(Function() Main.Cam(0).RecordPath))
            Assert.Equal(40, OnUi(Function() Main.Cam(0).RecFileSize))
            Assert.True(OnUi(Function() CamInfo(0).EnableRecycle))
            Assert.True(IO.Directory.Exists(IO.Path.Combine(folder, "127.0.0.1_" & a.Port, "NormalRecordingFile")))
            ' The values also reach ULView.ulv.
            For Each line As String In {"RecordPath=" & folder, "FileSize=40", "RecycleSize=2000"}
                Assert.Contains(line & vbCrLf, ULView())
            Next
        Finally
            ' The settings are put back here, even after a failed check, since later tests expect
            ' the program folder, index 0 and 1000.
            Page("Recording Configuration")
            OnUi(Sub()
                     Main.lblRecordPath.Text = Dir
                     Main.cboFileSize.SelectedIndex = 0
                     Main.nudRecycleSize.Value = 1000
                     Main.chkRecycle1.Checked = False
                 End Sub)
            Click(Main.btnApplyRecording)
            LeaveSettings()
            IO.Directory.Delete(folder, True)
            Drop(a)
        End Try
    End Sub

    <Fact>
    Public Sub RecordingPastTheQuotaRecyclesTheOldestClips()
        Dim a As StandIn.CameraServer = Cameras(1)(0)
        Page("Recording Configuration")
        OnUi(Sub()
                 Main.cboFileSize.SelectedIndex = 0
                 Main.nudRecycleSize.Value = 1000
                 Main.chkRecycle1.Checked = True
             End Sub)
        Click(Main.btnApplyRecording)
        LeaveSettings()
        ' The camera's folder holds only old clips (its other folders were cleared away):
        ' 900 MB against a target of 1000 - 2 * 20 - 500 MB kept for motion = 460 MB.
        IO.Directory.Delete(CameraFolder(a), True)
        Dim old As New List(Of String)
        For i As Integer = 1 To 3
            ' 1.1 s apart, so the three clips differ in age and old1 is the oldest.
            If i > 1 Then Threading.Thread.Sleep(1100)
            ' Three 300 MB clips make 900 MB. Dropping old1 leaves 600, still over 460; dropping
            ' old2 as well leaves 300, so the newest stays.
            old.Add(Sparse(IO.Path.Combine(CameraFolder(a), "NormalRecordingFile"), "old" & i & ".avi", 300))
        Next
        Try
            ' Starting to record is what makes the folder recycle.
            Click(Main.cmdRecord)
            WaitUntil(Function() CamInfo(0).IsRecord AndAlso Main.lvAllCameraStatus.Items(0).SubItems(4).Text = "REC", 5)
            Assert.False(IO.File.Exists(old(0)))
            Assert.False(IO.File.Exists(old(1)))
            Assert.True(IO.File.Exists(old(2)))
            Click(Main.cmdRecord)
            Assert.False(OnUi(Function() CamInfo(0).IsRecord))
        Finally
            ' Recording is stopped if a check failed before the second press.
            If OnUi(Function() CamInfo(0).IsRecord) Then Click(Main.cmdRecord)
            Drop(a)
        End Try
    End Sub

    ' Three cameras, the first deleted: m_iCamNo = [1, 2, 0, ...], so position and slot differ.
    <Fact>
    Public Sub AfterDeletingTheFirstCameraEachActionReachesTheCameraShown()
        Dim cams As StandIn.CameraServer() = Cameras(3)
        Try
            Page("Camera List")
            OnUi(Sub() Main.lvCamList.Items(0).Selected = True)
            Dim del As IAsyncResult = ClickLater(Main.btnDelecteCamera)
            Answer("Yes")
            Done(del)
            Assert.Equal({1, 2, 0}, OnUi(Function() m_iCamNo.Take(3).ToArray()))

            ' Schedule page: the rows stored for the slot of the chosen camera.
            OnUi(Sub()
                     ' One date row for slot 1, from tomorrow to the day after, so it never starts
                     ' recording here.
                     m_iTotalDatesSch(1) = 1
                     m_dStartDate(5) = Today.AddDays(1)
                     m_dStopDate(5) = Today.AddDays(2)
                 End Sub)
            Page(SchedulePage)
            ' Position 0 shows slot 1, so the page lists that slot's one row; switching tabs away
            ' and back must show it again.
            Assert.Equal(1, OnUi(Function() Main.lvDatesSchedule.Items.Count))
            OnUi(Sub()
                     Main.tabSchedule.SelectedIndex = 1
                     Main.tabSchedule.SelectedIndex = 0
                 End Sub)
            Assert.Equal(1, OnUi(Function() Main.lvDatesSchedule.Items.Count))

            ' Apply Recording: each position's camera gets its own folder.
            Page("Recording Configuration")
            Click(Main.btnApplyRecording)
            For i As Integer = 0 To 1
                ' Position i is slot m_iCamNo(i), whose folder must carry the port of cams(i + 1),
                ' the camera loaded at that slot.
                Assert.Contains("_" & cams(i + 1).Port & "\", OnUi(Function() Main.Cam(m_iCamNo(i)).RecordPath))
            Next
            LeaveSettings()

            ' Record toggles the camera of the active first row (slot 1).
            Click(Main.cmdRecord)
            ' Slot 1 records, and its state shows in row 0.
            Assert.True(OnUi(Function() CamInfo(1).IsRecord AndAlso Not CamInfo(2).IsRecord))
            Assert.Equal("REC", Status(0, 4))
            WaitUntil(Function() Files(cams(1), "NormalRecordingFile", "*.avi").Length > 0)
            Click(Main.cmdRecord)
            Assert.False(OnUi(Function() CamInfo(1).IsRecord))
            Assert.Equal("", Status(0, 4))

            ' Next in the 1-up view: the second row and its camera (slot 2).
            Click(Main.cmdViewMode1)
            ' Next from position 0 goes to position 1, which is slot 2.
            Click(Main.cmdNext)
            Assert.Equal(2, OnUi(Function() SysInfo.ActiveCam))
            Assert.True(OnUi(Function() Main.lvAllCameraStatus.Items(1).Selected))

            ' Scan: the active camera is the one shown, at the start and after a step.
            Click(Main.cmdScan)
            ' Scan starts at position 0, slot 1; once ScanIndex reaches 1 the active camera is
            ' slot 2.
            Assert.Equal(1, OnUi(Function() SysInfo.ActiveCam))
            WaitUntil(Function() SysInfo.ScanIndex = 1)
            Assert.Equal(2, OnUi(Function() SysInfo.ActiveCam))
            Click(Main.cmdViewMode1)
        Finally
            OnUi(Sub() m_iTotalDatesSch(1) = 0)
            Drop(cams)
        End Try
    End Sub

    ''' <summary>Stand-in cameras loaded as the camera list.</summary>
    Private Shared Function Cameras(ByVal count As Integer) As StandIn.CameraServer()
        ' Camera() gives each a free port and an emptied folder; UseCameras loads them in order,
        ' so the array index equals the slot.
        Dim cams As StandIn.CameraServer() = Enumerable.Range(0, count).Select(Function(i) Camera()).ToArray()
        UseCameras("admin", cams)
        Return cams
    End Function

    ''' <summary>Stops the cameras and removes their recordings.</summary>
    Private Shared Sub Drop(ParamArray ByVal cams() As StandIn.CameraServer)
        For Each c As StandIn.CameraServer In cams
            c.Stop()
            ' Removing the folder keeps these recordings out of the next test's file checks.
            If IO.Directory.Exists(CameraFolder(c)) Then IO.Directory.Delete(CameraFolder(c), True)
        Next
    End Sub

    Private Shared Function HalfHour() As Integer
        ' Two per hour, 0 to 47: 23:45 gives 46 + 1 = 47.
        Return Now.Hour * 2 + Now.Minute \ 30
    End Function

    ''' <summary>A sparse file of that many MB (it takes no disk space).</summary>
    Private Shared Function Sparse(ByVal folder As String, ByVal name As String, ByVal mb As Long) As String
        IO.Directory.CreateDirectory(folder)
        Dim path As String = IO.Path.Combine(folder, name)
        Using f As New IO.FileStream(path, IO.FileMode.Create)
            ' The length is mb * 1048576 bytes, so 300 MB is 314,572,800 bytes, set without
            ' writing any data.
            f.SetLength(mb * 1048576L)
        End Using
        Return path
    End Function

    Private Shared Function DateDialog() As frmAddDateSchedule
        Return CType(WaitForForm(Function(f) TypeOf f Is frmAddDateSchedule), frmAddDateSchedule)
    End Function

    ''' <summary>Walks the folder dialog's tree down to the path and presses OK.</summary>
    Private Shared Sub AnswerFolder(ByVal path As String)
        ' The dialog is found by its title.
        Dim dialog As Form = WaitForForm(Function(f) f.Text = "Browse For Folder")
        OnUi(Sub()
                 Dim tree As TreeView = dialog.Controls.OfType(Of TreeView)().First()
                 Dim node As TreeNode = tree.Nodes(0).Nodes(0) ' My Computer › the file system
                 ' Each part of the path is expanded into and matched by node text.
                 For Each part As String In path.Split("/"c).Where(Function(p) p <> "")
                     node.Expand()
                     node = node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = part)
                 Next
                 tree.SelectedNode = node
                 dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
             End Sub)
    End Sub
End Class
