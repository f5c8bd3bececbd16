''' <summary>
''' Checks camera navigation and timed scanning on the main form against camera servers registered
''' with UseCameras. Prev and Next move SysInfo.ActiveCam by one camera in single view and by whole
''' pages in the 4 and 9 views, wrapping at both ends.
''' </summary>
Public Class ViewTests
    ''' <summary>
    ''' Builds n separate camera servers by calling Camera once per index.
    ''' </summary>
    Private Shared Function Cameras(ByVal n As Integer) As StandIn.CameraServer()
        Return Enumerable.Range(0, n).Select(Function(i) Camera()).ToArray()
    End Function

    <Fact>
    Public Sub PrevAndNextStepThroughCamerasAndPages()
        Dim cams As StandIn.CameraServer() = Cameras(10)
        UseCameras("admin", cams)
        Click(Main.cmdViewMode1)
        Click(Main.cmdNext)
        Assert.Equal(1, OnUi(Function() SysInfo.ActiveCam))
        Assert.True(OnUi(Function() Main.lvAllCameraStatus.Items(1).Selected AndAlso Main.vpCam1.Visible))
        Click(Main.cmdPrev)
        Click(Main.cmdPrev)
        ' From camera 1, the first Prev reaches 0 and the second wraps to the last camera, 9.
        Assert.Equal(9, OnUi(Function() SysInfo.ActiveCam))

        Click(Main.cmdViewMode4)
        ' In the four view Next wraps from 9 to 0, and Prev from the first page goes to the last
        ' page, which starts at 8 and holds cameras 8 and 9.
        Click(Main.cmdNext)
        Assert.Equal(0, OnUi(Function() SysInfo.ActiveCam))
        Click(Main.cmdPrev)
        Assert.Equal(8, OnUi(Function() SysInfo.ActiveCam))
        Assert.True(OnUi(Function() Main.vpCam8.Visible AndAlso Not Main.vpCam0.Visible))

        Click(Main.cmdViewMode9)
        ' With nine per page the pages start at 0 and 9, so Prev from camera 8 on the first page
        ' lands on 9, and camera 2 is off screen.
        Click(Main.cmdPrev)
        Assert.Equal(9, OnUi(Function() SysInfo.ActiveCam))
        Assert.True(OnUi(Function() Main.vpCam9.Visible AndAlso Not Main.vpCam2.Visible))
        Click(Main.cmdPrev)
        Assert.Equal(0, OnUi(Function() SysInfo.ActiveCam))
        Click(Main.cmdNext)
        Assert.Equal(9, OnUi(Function() SysInfo.ActiveCam))
        Assert.True(OnUi(Function() Main.lvAllCameraStatus.Items(9).Selected))
    End Sub

    <Fact>
    Public Sub ScanStepsThroughTheCamerasAtTheIntervalSetOnOther()
        UseCameras("admin", Cameras(2))
        Page("Other")
        OnUi(Sub() Main.nudScanDelay.Value = 2)
        Click(Main.btnApplyOther)
        ' The delay is set in seconds and the timer runs in milliseconds, so 2 becomes 2000.
        Assert.Equal(2000, OnUi(Function() Main.tmrScan.Interval))
        Assert.Contains("ScanDelay=2" & vbCrLf, ULView())
        LeaveSettings()
        Click(Main.cmdScan)
        Assert.True(OnUi(Function() Main.vpCam0.Visible AndAlso Not Main.vpCam1.Visible))
        ' A row clicked while scanning does not take over the view.
        OnUi(Sub() Main.lvAllCameraStatus.Items(1).Selected = True)
        Assert.Equal(0, OnUi(Function() SysInfo.ActiveCam))
        ' The scan must move on to camera 1 by itself once the timer fires.
        WaitUntil(Function() Main.vpCam1.Visible AndAlso Not Main.vpCam0.Visible, 4)
        ' Choosing a view mode must stop the scan timer.
        Click(Main.cmdViewMode1)
        Assert.False(OnUi(Function() Main.tmrScan.Enabled))
    End Sub
End Class
