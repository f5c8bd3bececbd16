''' <summary>Runs last (see ExitLast): closing the window ends the program.</summary>
Public Class ExitTests
    <Fact>
    Public Sub ExitWritesTheSettingsAndTheProfile()
        Dim a As StandIn.CameraServer = Camera()
        Dim profile As String = UseCameras("admin", a)
        ' Both files are deleted first, so whatever the checks below read must have been written
        ' by closing the window.
        IO.File.Delete(profile)
        IO.File.Delete(IO.Path.Combine(Dir, "ULView.ulv"))
        OnUi(Sub() Main.Close())
        Assert.Contains("Profile=" & profile & vbCrLf, ULView())
        Assert.Contains("RemotePort=" & a.Port & vbCrLf, IO.File.ReadAllText(profile))
        Assert.True(Main.IsDisposed)
    End Sub
End Class
