''' <summary>
''' Drives the main form through its settings pages and checks both what is shown and the ULView.ulv
''' file read back with ULView(). Each test opens a page with Page and edits controls inside OnUi.
''' It then applies with the page's button and calls LeaveSettings before reading the file. Where a
''' message box appears, the click is started with ClickLater, the box is answered with Answer, and
''' Done waits for the click to finish.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub EachTreeNodeShowsItsPageAndLeavingWritesULView()
        ' Deleting the file first means the [General] check at the end can only pass if leaving
        ' the settings wrote a new one.
        IO.File.Delete(IO.Path.Combine(Dir, "ULView.ulv"))
        Dim pages As New Dictionary(Of String, Func(Of Panel)) From {
            {"Camera List", Function() Main.palCameraList}, {"Camera Configuration", Function() Main.palCameraConfig},
            {"Recording Configuration", Function() Main.palRecord}, {"Schedule-Recording Configuration", Function() Main.palSchedule},
            {"Motion Configuration", Function() Main.palMotion}, {"EMail Configuration", Function() Main.palEMail},
            {"Account", Function() Main.palAccount}, {"Other", Function() Main.palOther}, {"About", Function() Main.palAbout}}
        ' Each entry pairs a tree-node caption with a getter for the panel it should show, so the
        ' panel is read at check time inside OnUi.
        For Each p In pages
            Page(p.Key)
            Assert.True(OnUi(Function() p.Value.Invoke().Visible), p.Key)
        Next
        ' While a settings page is open the live view panel is hidden, and leaving must bring it
        ' back.
        Assert.False(OnUi(Function() Main.palView.Visible))
        LeaveSettings()
        Assert.True(OnUi(Function() Main.palView.Visible))
        Assert.Contains("[General]", ULView())
    End Sub

    <Fact>
    Public Sub AccountIsStoredInULView()
        SetAdmin("boss", "secret")
        ' The trailing vbCrLf makes the match whole, so a stored value such as boss2 would not
        ' satisfy Data1=boss.
        Assert.Contains("Data1=boss" & vbCrLf, ULView())
        Assert.Contains("Data2=secret" & vbCrLf, ULView())
    End Sub

    <Fact>
    Public Sub AccountRefusesAPasswordWithoutID()
        Page("Account")
        OnUi(Sub()
                 Main.txtAdminID.Text = ""
                 Main.txtAdminPWD.Text = "pw"
             End Sub)
        ' The click is not awaited because an empty ID raises a message box that blocks until
        ' Answer presses OK.
        Dim apply As IAsyncResult = ClickLater(Main.btnApplyAccound)
        Assert.Equal("Invalid Admin ID.", Answer("OK"))
        Done(apply)
        LeaveSettings()
    End Sub

    ''' <summary>
    ''' Sets and applies the admin ID and password, then leaves the settings so the caller starts
    ''' from the live view.
    ''' </summary>
    Private Sub SetAdmin(ByVal id As String, ByVal pwd As String)
        Page("Account")
        OnUi(Sub()
                 Main.txtAdminID.Text = id
                 Main.txtAdminPWD.Text = pwd
             End Sub)
        Click(Main.btnApplyAccound)
        LeaveSettings()
    End Sub

    <Fact>
    Public Sub LockGreysButtonsRefusesCloseAndUnlocksOnlyWithTheAdminPassword()
        SetAdmin("admin1", "pw1")
        Click(Main.cmdLock)
        Assert.True(OnUi(Function() SysInfo.LockMode))
        Assert.False(OnUi(Function() Main.lvAllCameraStatus.Enabled))
        ' In lock mode closing is refused, so the form must still be visible and not disposed.
        OnUi(Sub() Main.Close())
        Assert.True(OnUi(Function() Main.Visible AndAlso Not Main.IsDisposed))

        ' Clicking lock while locked opens frmLogin; a wrong password gives an error box, and
        ' cancelling the login must leave the lock on.
        Dim unlock As IAsyncResult = ClickLater(Main.cmdLock)
        AnswerLogin("admin1", "wrong")
        Assert.Equal("Invalid Admin ID or password !!", Answer("OK"))
        OnUi(Sub() Application.OpenForms.OfType(Of frmLogin)().First().btnCancel.PerformClick())
        Done(unlock)
        Assert.True(OnUi(Function() SysInfo.LockMode))

        ' Only the password given to SetAdmin above unlocks and re-enables the camera list.
        unlock = ClickLater(Main.cmdLock)
        AnswerLogin("admin1", "pw1")
        Done(unlock)
        Assert.False(OnUi(Function() SysInfo.LockMode))
        Assert.True(OnUi(Function() Main.lvAllCameraStatus.Enabled))
    End Sub

    <Fact>
    Public Sub EmailSettingsAreSavedWithULView()
        Page("EMail Configuration")
        OnUi(Sub()
                 Main.txtMailHost.Text = "127.0.0.1:2525"
                 Main.txtMailFrom.Text = "cam@example.org"
                 Main.txtMailTo.Text = "me@example.org"
                 Main.txtMailSubject.Text = "Motion"
                 Main.txtMailID.Text = "user"
                 Main.txtMailPWD.Text = "pass"
             End Sub)
        Click(Main.btnApplyMail)
        LeaveSettings()
        ' Each key=value pair must appear as a whole line ending in vbCrLf.
        For Each line As String In {"MailHost=127.0.0.1:2525", "MailFrom=cam@example.org", "MailTo=me@example.org", "MailSubject=Motion", "MailID=user", "MailPWD=pass"}
            Assert.Contains(line & vbCrLf, ULView())
        Next
    End Sub

    <Fact>
    Public Sub AboutShowsTitleVersionAndTexts()
        Page("About")
        ' The label must read a fixed title, a space, and the assembly's full version string.
        Assert.Equal("ZenbeNix " & GetType(frmMain).Assembly.GetName().Version.ToString(), OnUi(Function() Main.lblVersion.Text))
        Assert.NotEqual("", OnUi(Function() Main.lblDisclaimer.Text))
        LeaveSettings()
    End Sub

    <Fact>
    Public Sub ClockShowsTheTime()
        ' Waiting until the label has text keeps CDate from being handed a blank value.
        WaitUntil(Function() Main.lblTime.Text <> "")
        Dim shown As String = OnUi(Function() Main.lblTime.Text)
        ' A label showing 10:00:03 passes when checked at 10:00:07 (4 seconds) but not at 10:00:09
        ' (6 seconds).
        Assert.True(Math.Abs(DateDiff(DateInterval.Second, CDate(shown), Now)) < 5, shown)
    End Sub
End Class
