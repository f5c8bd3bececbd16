Public Class StartTests
    <Fact>
    Public Sub StartsWithNoSettingsFilesAndCompletesInit()
        Assert.True(OnUi(Function() Main.tmrStart.Enabled))
        Assert.Equal(6, OnUi(Function() Main.tvSetting.Nodes.Count))
        Assert.Equal(8, OnUi(Function() Main.lvAllCameraStatus.Columns.Count))
        Assert.False(IO.File.Exists(IO.Path.Combine(Dir, "Camera.ini")))
    End Sub
End Class
