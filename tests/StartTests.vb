Imports ZenbeNix

Public Class StartTests
    <Fact>
    Public Sub StartsWithNoSettingsFilesAndCompletesInit()
        Assert.Equal(6, OnUi(Function() Main.tvSetting.Nodes.Count))
        Assert.True(OnUi(Function() Main.tmrStart.Enabled))
        Assert.False(IO.File.Exists(IO.Path.Combine(Dir, "Camera.ini")))
    End Sub
End Class
