''' <summary>
''' Switches to the four-camera view and checks that cameras 0 and 1 get images and that Status(i,
''' 3) reads On-Link for both.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheCamerasOfCameraIni()
        Click(Main.cmdViewMode4)
        WaitUntil(Function() Main.vpCam0.BackgroundImage IsNot Nothing AndAlso Main.vpCam1.BackgroundImage IsNot Nothing)
        Assert.Equal("On-Link", Status(0, 3))
        Assert.Equal("On-Link", Status(1, 3))
    End Sub
End Class
