''' <summary>
''' Exercises the Camera List page's Save As, Save and Load against profile files in the program's
''' folder. A saved two-camera list is loaded back over a one-camera list and must rebuild the list,
''' the ULView.ulv entry and live video. Profiles with another title, a non-numeric camera count or
''' an unreadable date are refused with a message box. The cameras loaded before such a refusal stay
''' in place and are saved unchanged.
''' </summary>
Public Class ProfileTests
    <Fact>
    Public Sub SaveAsAndLoadRebuildTheCamerasFromAProfile()
        Dim a As StandIn.CameraServer = Camera(), b As StandIn.CameraServer = Camera()
        UseCameras("admin", a, b)
        ' Ticks in the name make the file new on each run.
        Dim saved As String = IO.Path.Combine(Dir, "Saved" & Now.Ticks & ".ini")
        Page("Camera List")
        Dim saveAs As IAsyncResult = ClickLater(Main.btnSaveAs)
        AnswerFile(saved)
        Done(saveAs)
        Assert.Contains("RemotePort=" & b.Port & vbCrLf, IO.File.ReadAllText(saved))
        ' Deleting the file shows Save writing again to the path Save As chose.
        IO.File.Delete(saved)
        Click(Main.btnSave)
        Assert.Contains("TotalCamera=2" & vbCrLf, IO.File.ReadAllText(saved))

        ' A one-camera list replaces the two before Load brings them back.
        UseCameras("admin", Camera())
        Page("Camera List")
        Dim load As IAsyncResult = ClickLater(Main.btnLoad)
        AnswerFile(saved)
        Done(load)
        Assert.Equal(2, OnUi(Function() Main.lvCamList.Items.Count))
        LeaveSettings()
        Assert.Contains("Profile=" & saved & vbCrLf, ULView())
        Click(Main.cmdViewMode4)
        ' Clearing tile 1's image and waiting for a new one shows the reloaded second camera
        ' streaming.
        OnUi(Sub() Main.vpCam1.BackgroundImage = Nothing)
        WaitUntil(Function() Main.vpCam1.BackgroundImage IsNot Nothing)
    End Sub

    <Fact>
    Public Sub AProfileOfAnotherProgramOrADamagedOneIsRefusedAndTheCamerasStay()
        Dim a As StandIn.CameraServer = Camera()
        UseCameras("admin", a)
        Dim other As String = IO.Path.Combine(Dir, "Other.ini"), damaged As String = IO.Path.Combine(Dir, "Damaged.ini"), badDate As String = IO.Path.Combine(Dir, "BadDate.ini")
        IO.File.WriteAllText(other, "[General]" & vbCrLf & "Title=Other" & vbCrLf & "TotalCamera=1" & vbCrLf & "[Camera0]" & vbCrLf & "RemotePort=1" & vbCrLf)
        IO.File.WriteAllText(damaged, "[General]" & vbCrLf & "Title=ZenbeNix" & vbCrLf & "TotalCamera=four" & vbCrLf)
        IO.File.WriteAllText(badDate, "[General]" & vbCrLf & "Title=ZenbeNix" & vbCrLf & "TotalCamera=1" & vbCrLf & "[Camera0]" & vbCrLf & "TotalDatesSch=1" & vbCrLf & "DatesSchStart0=someday" & vbCrLf & "DatesSchStop0=someday" & vbCrLf)
        Page("Camera List")
        ' Each pair is a file and the message it must raise: another title is invalid, while a
        ' count written as four or a date of someday cannot be read.
        For Each refused As String() In {({other, "Invalid profile."}), ({damaged, "Failed to read profile."}), ({badDate, "Failed to read profile."})}
            Dim load As IAsyncResult = ClickLater(Main.btnLoad)
            AnswerFile(refused(0))
            Assert.Equal(refused(1), Answer("OK"))
            Done(load)
        Next
        Click(Main.btnSave)
        LeaveSettings()
        Assert.Equal(a.Port, OnUi(Function() CamInfo(0).Port))
        Assert.Equal(1, OnUi(Function() Main.lvAllCameraStatus.Items.Count))
        Dim saved As String = IO.File.ReadAllText(OnUi(Function() SysInfo.Profile))
        Assert.Contains("TotalCamera=1" & vbCrLf, saved)
        Assert.Contains("RemotePort=" & a.Port & vbCrLf, saved)
    End Sub
End Class
