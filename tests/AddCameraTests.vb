Public Class AddCameraTests
    ''' <summary>Opens Settings › Camera List › Add New Camera (searching these cameras) and waits until its first search completes.</summary>
    Private Function OpenAddDialog(ByRef pending As IAsyncResult, ParamArray ByVal searched() As StandIn.CameraServer) As frmAddCamera
        Environment.SetEnvironmentVariable("ZENBENIX_SEARCH_TARGETS", String.Join(",", searched.Select(Function(c) "127.0.0.1:" & c.Port)))
        Page("Camera List")
        ' The dialog is modal, so the click is left pending and finished later by CloseAddDialog.
        pending = ClickLater(Main.btnAddCamera)
        Dim dialog As frmAddCamera = Nothing
        ' The dialog counts as ready once the search list has columns and Cancel is enabled, which
        ' the tests take as the first search being complete.
        WaitUntil(Function()
                      dialog = Application.OpenForms.OfType(Of frmAddCamera)().FirstOrDefault()
                      Return dialog IsNot Nothing AndAlso dialog.lvSearchCamera.Columns.Count > 0 AndAlso dialog.btnCancel.Enabled
                  End Function)
        Return dialog
    End Function

    Private Sub CloseAddDialog(ByVal dialog As frmAddCamera, ByVal pending As IAsyncResult)
        ' Cancel closes the modal dialog first; only then can Done complete the click that opened
        ' it.
        Click(dialog.btnCancel)
        Done(pending)
        LeaveSettings()
    End Sub

    ''' <summary>Presses the dialog's Add Camera on the Input tab with this host and port (the click opens the login).</summary>
    Private Function AddTyped(ByVal dialog As frmAddCamera, ByVal port As Integer) As IAsyncResult
        OnUi(Sub()
                 ' Index 1 is the Input tab; the host and port are typed there rather than picked
                 ' from the search.
                 dialog.tabAddCamera.SelectedIndex = 1
                 dialog.txtIPAddress.Text = "127.0.0.1"
                 dialog.txtPort.Text = port.ToString()
             End Sub)
        ' The click stays pending because it opens the login, which the caller answers before
        ' calling Done.
        Return ClickLater(dialog.btnAddCamera)
    End Function

    ''' <summary>Settings › Camera List: selects the camera at this position, presses Delete and answers Yes.</summary>
    Private Sub DeleteCamera(ByVal position As Integer)
        Page("Camera List")
        OnUi(Sub() Main.lvCamList.Items(position).Selected = True)
        Dim delete As IAsyncResult = ClickLater(Main.btnDelecteCamera)
        ' Answer presses Yes, and the text it returns must be the confirmation prompt.
        Assert.Equal("Are you sure ?", Answer("Yes"))
        Done(delete)
        LeaveSettings()
    End Sub

    Private Function Slot(ByVal position As Integer) As Integer
        ' m_iCamNo is read on the UI thread; after a delete the same position can map to a
        ' different slot.
        Return OnUi(Function() CInt(m_iCamNo(position)))
    End Function

    Private Function Playing(ByVal position As Integer) As Boolean
        ' Both a picture on the slot's tile and "On-Link" in column 3 of the status row are
        ' required, so a row saying On-Link over a blank tile does not count.
        Return OnUi(Function() Main.Cambg(CInt(m_iCamNo(position))).BackgroundImage IsNot Nothing AndAlso Main.lvAllCameraStatus.Items(position).SubItems(3).Text = "On-Link")
    End Function

    <Fact>
    Public Sub AddsACameraFoundBySearchAndPlaysIt()
        Dim a As StandIn.CameraServer = Camera(), b As StandIn.CameraServer = Camera()
        UseCameras("admin")
        Dim pending As IAsyncResult = Nothing
        Dim dialog As frmAddCamera = OpenAddDialog(pending, a, b)
        Assert.Equal(2, OnUi(Function() dialog.lvSearchCamera.Items.Count))

        OnUi(Sub()
                 dialog.lvSearchCamera.Items(1).Selected = True
                 dialog.lvSearchCamera.Items(1).Focused = True
             End Sub)
        Dim add As IAsyncResult = Later(Sub() GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dialog.lvSearchCamera, {EventArgs.Empty}))
        AnswerLogin("admin", "admin")
        Done(add)

        Assert.Equal(1, OnUi(Function() Main.lvCamList.Items.Count))
        Assert.Equal(b.Port, OnUi(Function() CamInfo(Slot(0)).Port))
        Assert.Equal("127.0.0.1", Status(0, 0))
        WaitUntil(Function() Playing(0))
        CloseAddDialog(dialog, pending)
    End Sub

    <Fact>
    Public Sub AddsATypedCameraAndRefusesDuplicatesBadLoginsAndSilentPorts()
        Dim a As StandIn.CameraServer = Camera(), b As StandIn.CameraServer = Camera(), gone As StandIn.CameraServer = Camera()
        ' Stopped at once, so its port no longer answers; it is used below for the connection
        ' failure.
        gone.Stop()
        UseCameras("admin", a)
        Dim pending As IAsyncResult = Nothing
        Dim dialog As frmAddCamera = OpenAddDialog(pending, a)

        Dim add As IAsyncResult = AddTyped(dialog, b.Port)
        AnswerLogin("admin", "admin")
        Done(add)
        Assert.Equal(2, OnUi(Function() Main.lvCamList.Items.Count))
        Assert.Equal(b.Port, OnUi(Function() CamInfo(Slot(1)).Port))
        WaitUntil(Function() Playing(1))

        ' Camera a was loaded by UseCameras, so typing its port again must be refused as a
        ' duplicate.
        add = AddTyped(dialog, a.Port)
        Assert.Equal("The camera is already exist on camera list.", Answer("OK"))
        Done(add)

        Dim c As StandIn.CameraServer = Camera()
        add = AddTyped(dialog, c.Port)
        AnswerLogin("admin", "wrong")
        Assert.Equal("Invalid Admin ID or password !!", Answer("OK"))
        Done(add)

        ' Cancelling the login ends the add without any message box.
        add = AddTyped(dialog, c.Port)
        Dim login As frmLogin = CType(WaitForForm(Function(f) TypeOf f Is frmLogin), frmLogin)
        OnUi(Sub() login.btnCancel.PerformClick())
        Done(add)

        add = AddTyped(dialog, gone.Port)
        AnswerLogin("admin", "admin")
        Assert.Equal("Failed to connect camera !!", Answer("OK"))
        Done(add)

        ' Pasted text passes the digits-only key filter.
        OnUi(Sub() dialog.txtPort.Text = "80a")
        add = ClickLater(dialog.btnAddCamera)
        Assert.Equal("Invalid port value !!", Answer("OK"))
        Done(add)

        ' None of the refused attempts may have added a row to either list.
        Assert.Equal(2, OnUi(Function() Main.lvCamList.Items.Count))
        Assert.Equal(2, OnUi(Function() Main.lvAllCameraStatus.Items.Count))
        CloseAddDialog(dialog, pending)
    End Sub

    <Fact>
    Public Sub DeletingACameraRemovesItAndStopsItsVideo()
        Dim a As StandIn.CameraServer = Camera(), b As StandIn.CameraServer = Camera()
        UseCameras("admin", a, b)
        WaitUntil(Function() Playing(0) AndAlso Playing(1))
        ' Taken before the delete, because afterwards position 0 maps to b's slot.
        Dim deleted As Integer = Slot(0)
        DeleteCamera(0)
        Assert.Equal(1, OnUi(Function() Main.lvCamList.Items.Count))
        Assert.Equal(1, OnUi(Function() Main.lvAllCameraStatus.Items.Count))
        Assert.Equal(b.Port, OnUi(Function() CamInfo(Slot(0)).Port))
        ' Gives the deleted camera time for any frame already on its way to be handled before its
        ' tile is checked to be blank.
        Threading.Thread.Sleep(1000)
        Assert.Null(OnUi(Function() Main.Cambg(deleted).BackgroundImage))
        Assert.True(Playing(0))
    End Sub

    ''' <summary>
    ''' A delete reorders the position-to-slot map; Load must start it afresh, or a smaller profile
    ''' shows its first camera in the wrong tile and a camera added next reports on another row.
    ''' </summary>
    <Fact>
    Public Sub AProfileLoadedAfterADeleteIsLaidOutAndAddedToInOrder()
        UseCameras("admin", Camera(), Camera())
        DeleteCamera(0)
        UseCameras("admin", Camera())
        Click(Main.cmdViewMode4)
        ' In view mode 4 the only camera at position 0 must sit in the first tile at (7, 7).
        Assert.Equal(New Point(7, 7), OnUi(Function() Main.Cambg(Slot(0)).Location))

        Dim pending As IAsyncResult = Nothing
        Dim dialog As frmAddCamera = OpenAddDialog(pending)
        Dim add As IAsyncResult = AddTyped(dialog, Camera().Port)
        AnswerLogin("admin", "admin")
        Done(add)
        ' The added camera must report on position 1, the row after the loaded one.
        WaitUntil(Function() Playing(1))
        CloseAddDialog(dialog, pending)
    End Sub

    <Fact>
    Public Sub LinkAndDoubleClickHandTheCameraPageToTheOpener()
        Dim a As StandIn.CameraServer = Camera()
        UseCameras("admin", a)
        ' Counts the output lines ending in this camera's URL; each open of the camera page adds
        ' one.
        Dim opened As Func(Of Integer) = Function() Regex.Matches(Said(), Regex.Escape(" http://127.0.0.1:" & a.Port & Environment.NewLine)).Count
        Page("Camera Configuration")
        OnUi(Sub() Main.lvCameraConfig.Items(0).Selected = True)
        Dim before As Integer = opened()
        Click(Main.BtnLink)
        DoubleClick(Main.lvCameraConfig)
        ' The link button and the double-click each open the page once.
        Assert.Equal(before + 2, opened())
        LeaveSettings()
    End Sub

    <Fact>
    Public Sub PlayHandsARecordingToTheOpener()
        Dim a As StandIn.CameraServer = Camera()
        UseCameras("admin", a)
        OnUi(Sub() Main.lvAllCameraStatus.Items(0).Selected = True)
        WaitUntil(Function() Playing(0))
        Click(Main.cmdRecord)
        Threading.Thread.Sleep(3000)
        Click(Main.cmdRecord)
        ' The newest .avi in the camera's normal recording folder is the file just recorded.
        Dim file As String = Files(a, "NormalRecordingFile", "*.avi").OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Last()

        Dim play As IAsyncResult = ClickLater(Main.cmdPlay)
        AnswerFile(file)
        Done(play)
        Assert.Contains(" " & file & Environment.NewLine, Said())
    End Sub
End Class
