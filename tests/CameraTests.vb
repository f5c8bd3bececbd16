Imports ZenbeNix

Public Class CameraTests
    <Fact>
    Public Sub SavedCamerasShowLiveVideoAndLinkStatus()
        Dim a As StandIn.CameraServer = Camera(), b As StandIn.CameraServer = Camera()
        UseCameras("admin", a, b)
        Click(Main.cmdViewMode4)
        WaitUntil(Function() Main.vpCam0.BackgroundImage IsNot Nothing AndAlso Main.vpCam1.BackgroundImage IsNot Nothing)
        Assert.Equal("On-Link", Status(0, 3))
        Assert.Equal("On-Link", Status(1, 3))

        UseCameras("wrong", a)
        WaitUntil(Function() Main.lvAllCameraStatus.Items(0).SubItems(3).Text = "Unauthorized")
        Assert.Null(OnUi(Function() Main.vpCam0.BackgroundImage))
    End Sub
End Class
