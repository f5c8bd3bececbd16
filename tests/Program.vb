' Test helper: starts ZenbeNix the way a user does (its own entry point, on its own UI thread),
' runs steps on that thread, answers its dialogs and plays stand-in cameras for it.

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestCollectionOrderer("ExitLast", "Tests")>

Public Module Program
    Private m_Main As frmMain
    Private ReadOnly m_Said As New Text.StringBuilder()

    ''' <summary>The program's folder (where it keeps ULView.ulv and Camera.ini).</summary>
    Public ReadOnly Property Dir As String
        Get
            Return IO.Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
        End Get
    End Property

    ''' <summary>The running main form; started on first use, with a Camera.ini of two stand-in cameras and no ULView.ulv.</summary>
    Public ReadOnly Property Main As frmMain
        Get
            If m_Main Is Nothing Then Start()
            Return m_Main
        End Get
    End Property

    Private Sub Start()
        For Each f As String In {"ULView.ulv", "Temp.jpg"}
            IO.File.Delete(IO.Path.Combine(Dir, f))
        Next
        IO.File.WriteAllText(IO.Path.Combine(Dir, "Camera.ini"), CameraProfile("admin", {Camera(), Camera()}))
        Console.SetOut(IO.TextWriter.Synchronized(New Tee(m_Said, Console.Out)))
        Dim ui As New Threading.Thread(Sub() GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Dim until As Date = Now.AddSeconds(30)
        While Now < until AndAlso (m_Main Is Nothing OrElse Not m_Main.IsHandleCreated)
            Threading.Thread.Sleep(100)
            m_Main = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
        End While
        If m_Main Is Nothing Then Throw New TimeoutException("ZenbeNix did not start in 30 s")
        ' Invoke can run while Load is still creating windows: wait for Init's last step.
        WaitUntil(Function() m_Main.Visible AndAlso m_Main.tmrStart.Enabled, 30)
    End Sub

    ''' <summary>What the stand-ins said on standard output since the program started.</summary>
    Public Function Said() As String
        SyncLock m_Said
            Return m_Said.ToString()
        End SyncLock
    End Function

    Public Function OnUi(Of T)(ByVal f As Func(Of T)) As T
        If Not Main.InvokeRequired Then Return f()
        Return CType(Done(Main.BeginInvoke(f)), T)
    End Function

    Public Sub OnUi(ByVal a As Action)
        If Main.InvokeRequired Then Done(Later(a)) Else a()
    End Sub

    ''' <summary>Starts a step that opens a modal dialog; Done waits for it.</summary>
    Public Function Later(ByVal a As Action) As IAsyncResult
        Return Main.BeginInvoke(a)
    End Function

    ''' <summary>Waits for a step on the UI thread; fails the test when it hangs.</summary>
    Public Function Done(ByVal pending As IAsyncResult) As Object
        If Not pending.AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException("the program did not finish a step in 60 s")
        Return Main.EndInvoke(pending)
    End Function

    ''' <summary>Clicks a control as the mouse does (its Click event), on the UI thread.</summary>
    Public Sub Click(ByVal c As Control)
        OnUi(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty}))
    End Sub

    ''' <summary>Clicks a control whose click opens a modal dialog; Done waits for it.</summary>
    Public Function ClickLater(ByVal c As Control) As IAsyncResult
        Return Later(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty}))
    End Function

    Public Sub DoubleClick(ByVal c As Control)
        OnUi(Sub() GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty}))
    End Sub

    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 15)
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            If OnUi(condition) Then Exit Sub
            Threading.Thread.Sleep(100)
        Loop While Now < until
        Assert.True(OnUi(condition), "condition not met in " & seconds & " s")
    End Sub

    Public Function WaitForForm(ByVal match As Func(Of Form, Boolean)) As Form
        Dim found As Form = Nothing
        WaitUntil(Function()
                      found = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso match(f))
                      Return found IsNot Nothing
                  End Function)
        Return found
    End Function

    ''' <summary>Waits for a message box, presses the button with that caption and returns the message.</summary>
    Public Function Answer(ByVal button As String) As String
        Dim box As Form = WaitForForm(Function(f) f.GetType().Name = "MessageBoxForm")
        Return OnUi(Function()
                        Dim text As String = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        box.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
                        Return text
                    End Function)
    End Function

    ''' <summary>Types a path into the open or save dialog and accepts it.</summary>
    Public Sub AnswerFile(ByVal path As String)
        Dim dialog As Form = WaitForForm(Function(f) f.GetType().Name = "DialogForm")
        OnUi(Sub()
                 Dim label As Label = dialog.Controls.OfType(Of Label)().First(Function(l) l.Text = "File name:")
                 Dim name As ComboBox = dialog.Controls.OfType(Of ComboBox)().OrderBy(Function(c) Math.Abs(c.Top - label.Top)).First()
                 name.Text = path
                 dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
             End Sub)
    End Sub

    ''' <summary>Fills the login dialog and presses OK.</summary>
    Public Sub AnswerLogin(ByVal user As String, ByVal password As String)
        Dim login As frmLogin = CType(WaitForForm(Function(f) TypeOf f Is frmLogin), frmLogin)
        OnUi(Sub()
                 login.txtUserName.Text = user
                 login.txtPwd.Text = password
             End Sub)
        Later(Sub() login.btnOK.PerformClick())
    End Sub

    ''' <summary>A stand-in camera on a free loopback port, with no recordings left from an earlier one.</summary>
    Public Function Camera() As StandIn.CameraServer
        Dim cam As StandIn.CameraServer = StandIn.CameraServer.Start(0)
        If IO.Directory.Exists(CameraFolder(cam)) Then IO.Directory.Delete(CameraFolder(cam), True)
        Return cam
    End Function

    ''' <summary>The folder of this camera's recordings and snapshots.</summary>
    Public Function CameraFolder(ByVal cam As StandIn.CameraServer) As String
        Return IO.Path.Combine(Dir, "127.0.0.1_" & cam.Port)
    End Function

    ''' <summary>The files of one kind (NormalRecordingFile, SnapshotFile, ...) that the camera has, none when its folder is missing.</summary>
    Public Function Files(ByVal cam As StandIn.CameraServer, ByVal kind As String, ByVal pattern As String) As String()
        Dim path As String = IO.Path.Combine(CameraFolder(cam), kind)
        Return If(IO.Directory.Exists(path), IO.Directory.GetFiles(path, pattern), New String() {})
    End Function

    ''' <summary>
    ''' Writes a profile listing these cameras (user admin) and loads it with Settings › Camera List
    ''' › Load, as a user does; leaves Settings again.
    ''' </summary>
    Public Function UseCameras(ByVal password As String, ParamArray ByVal cameras() As StandIn.CameraServer) As String
        Dim profile As String = IO.Path.Combine(Dir, "Test" & cameras.Length & ".ini")
        IO.File.WriteAllText(profile, CameraProfile(password, cameras))
        Page("Camera List")
        Dim load As IAsyncResult = ClickLater(Main.btnLoad)
        AnswerFile(profile)
        Done(load)
        LeaveSettings()
        Return profile
    End Function

    ''' <summary>A camera profile listing these cameras (user admin).</summary>
    Private Function CameraProfile(ByVal password As String, ByVal cameras() As StandIn.CameraServer) As String
        Dim text As New Text.StringBuilder("[General]" & vbCrLf & "Title=ZenbeNix" & vbCrLf & "TotalCamera=" & cameras.Length & vbCrLf)
        For i As Integer = 0 To cameras.Length - 1
            text.Append("[Camera" & i & "]" & vbCrLf & "RemoteHost=127.0.0.1" & vbCrLf & "RemotePort=" & cameras(i).Port & vbCrLf & "s1=admin" & vbCrLf & "s2=" & password & vbCrLf)
        Next
        Return text.ToString()
    End Function

    ''' <summary>Enters Settings (if needed) and selects the tree node with that text.</summary>
    Public Sub Page(ByVal node As String)
        If Not OnUi(Function() SysInfo.SettingMode) Then Click(Main.cmdSetting)
        OnUi(Sub()
                 For Each top As TreeNode In Main.tvSetting.Nodes
                     For Each n As TreeNode In {top}.Concat(top.Nodes.Cast(Of TreeNode)())
                         If n.Text = node Then Main.tvSetting.SelectedNode = n
                     Next
                 Next
             End Sub)
    End Sub

    Public Sub LeaveSettings()
        If OnUi(Function() SysInfo.SettingMode) Then Click(Main.cmdSetting)
    End Sub

    Public Function ULView() As String
        Return IO.File.ReadAllText(IO.Path.Combine(Dir, "ULView.ulv"))
    End Function

    ''' <summary>The status list row of a list position: IP, name, location, link, recording, recycle, motion.</summary>
    Public Function Status(ByVal position As Integer, ByVal column As Integer) As String
        Return OnUi(Function() Main.lvAllCameraStatus.Items(position).SubItems(column).Text)
    End Function
End Module

''' <summary>Keeps what is written to standard output and passes it on.</summary>
Friend Class Tee
    Inherits IO.StringWriter
    Private ReadOnly m_Out As IO.TextWriter

    Public Sub New(ByVal kept As Text.StringBuilder, ByVal out As IO.TextWriter)
        MyBase.New(kept)
        m_Out = out
    End Sub

    Public Overrides Sub Write(ByVal value As Char)
        MyBase.Write(value)
        m_Out.Write(value)
    End Sub

    Public Overrides Sub Write(ByVal value As String)
        MyBase.Write(value)
        m_Out.Write(value)
    End Sub

    Public Overrides Sub Write(ByVal buffer As Char(), ByVal index As Integer, ByVal count As Integer)
        MyBase.Write(buffer, index, count)
        m_Out.Write(buffer, index, count)
    End Sub
End Class

''' <summary>Runs the start test first, before any other changes the cameras, and the exit test last, since it ends the program.</summary>
Public Class ExitLast
    Implements ITestCollectionOrderer

    Public Function OrderTestCollections(ByVal collections As IEnumerable(Of ITestCollection)) As IEnumerable(Of ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return collections.OrderBy(Function(c) Not c.DisplayName.Contains("StartTests")).ThenBy(Function(c) c.DisplayName.Contains("ExitTests")).ThenBy(Function(c) c.DisplayName)
    End Function
End Class
