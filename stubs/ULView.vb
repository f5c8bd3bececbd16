' Stand-in for the camera view/record ActiveX control (AxULVIEWACTIVEXLib.AxULV) that ZenbeNix
' places sixteen times (Cam0-15) plus once for testing credentials (CamTest).
Namespace AxULVIEWACTIVEXLib
    Public Class _IULVEvents_CameraEventEvent
        Public param1 As Integer
        Public param2 As Integer

        Public Sub New(ByVal param1 As Integer, ByVal param2 As Integer)
            Me.param1 = param1
            Me.param2 = param2
        End Sub
    End Class

    Public Class _IULVEvents_MotionDetectEventEvent
        Public param1 As Integer
        Public param2 As Integer

        Public Sub New(ByVal param1 As Integer, ByVal param2 As Integer)
            Me.param1 = param1
            Me.param2 = param2
        End Sub
    End Class

    ''' <summary>
    ''' Shows, records and watches the stand-in camera at RemoteHost:RemotePort over HTTP (see
    ''' Play). Events are posted to the UI thread; none arrives after Stop or Dispose.
    ''' </summary>
    Public Class AxULV
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Const FramePath As String = "/cgi/jpg/image.cgi"
        Private Const ParamPath As String = "/cgi/admin/param.cgi?action=alllist"
        Private Const FrameInterval As Integer = 200            ' ms: about five frames a second
        Private Const GridWidth As Integer = 32, GridHeight As Integer = 24   ' motion grid

        Private Shared s_Talking As AxULV                       ' the one instance that talks
        Private Shared ReadOnly s_TalkLock As New Object()

        Private ReadOnly m_Context As Threading.SynchronizationContext
        Private ReadOnly m_RecLock As New Object()              ' the recordings and the latest frame
        Private m_Session As Integer                            ' Stop drops events posted before it
        Private m_Run As Integer                                ' Play and Stop end the running worker
        Private m_Disposed, m_Playing, m_Listening, m_Focus As Boolean
        Private m_Record, m_MotionRecord As AviWriter
        Private m_Frame As Byte()                               ' latest JPEG from the camera
        Private m_FrameWidth, m_FrameHeight As Integer
        Private m_DrawPending As Integer                        ' 1 while a drawn frame waits for the UI
        Private m_Shown As Image                                ' the frame set as a panel's BackgroundImage
        Private m_ShownOn As Control

        Public Event CameraEvent(ByVal sender As Object, ByVal e As _IULVEvents_CameraEventEvent)
        Public Event MotionDetectEvent(ByVal sender As Object, ByVal e As _IULVEvents_MotionDetectEventEvent)

        Public Sub New()
            m_Context = If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext())
        End Sub

        Public Property OcxState As AxHost.State
        Public Property RemoteHost As String = ""
        Public Property RemotePort As Integer
        Public Property UserName As String = ""
        Public Property Password As String = ""
        Public Property PreviewHWND As Integer
        Public Property PreviewWidth As Integer
        Public Property PreviewHeight As Integer
        Public Property RecordPath As String = ""
        Public Property MotionRecordPath As String = ""
        Public Property RecFileSize As Integer
        Public Property EnableProxyServer As Boolean
        Public Property ProxyServerAddress As String = ""
        Public Property ProxyServerPort As Integer
        Public Property BypassLocalIP As Boolean
        Public Property MotionSensitivity0 As Integer
        Public Property MotionSensitivity1 As Integer
        Public Property MotionSensitivity2 As Integer

        ''' <summary>
        ''' Returns at once: a worker fetches the camera's JPEG about five times a second, draws it
        ''' into the PreviewHWND panel, feeds the open recordings and the motion detector, and posts
        ''' the link state (4,1) connecting, (4,0) on-link, (4,2) unauthorized. Again: restarts.
        ''' </summary>
        Public Sub Play()
            Dim run As Integer = Threading.Interlocked.Increment(m_Run), session As Integer = m_Session
            m_Playing = True
            StartWorker(Sub() Watch(run, session))
        End Sub

        ''' <summary>Stops the worker and closes open recordings; no event of this camera follows.</summary>
        Public Sub [Stop]()
            StopAudioListen()
            Threading.Interlocked.Increment(m_Run)
            Threading.Interlocked.Increment(m_Session)
            m_Playing = False
            CloseRecording(m_Record)
            CloseRecording(m_MotionRecord)
            Unshow()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Not m_Disposed Then
                [Stop]()
                StopAudioTalk()
                m_Disposed = True
            End If
            MyBase.Dispose(disposing)
        End Sub

        Public Function GetCGICmd(ByVal path As String) As String
            Dim body As Byte() = Fetch(RemoteHost, RemotePort, UserName, Password, path, Nothing)
            Return If(body Is Nothing, "", System.Text.Encoding.UTF8.GetString(body))
        End Function

        ''' <summary>-1 the camera answers, 401 it refuses the credentials, 0 it cannot be reached.</summary>
        Public Function Test(ByVal host As String, ByVal port As Integer, ByVal user As String, ByVal pwd As String) As Integer
            Dim status As Integer
            If Fetch(host, port, user, pwd, ParamPath, status) IsNot Nothing Then Return -1
            Return If(status = 401, 401, 0)
        End Function

        ''' <summary>A new .avi in RecordPath (an open one is closed first): -1, or 0 on failure.</summary>
        Public Function StartRecord() As Integer
            CloseRecording(m_Record)
            Try
                SyncLock m_RecLock
                    m_Record = OpenRecording(RecordPath)
                End SyncLock
                Return -1
            Catch ex As Exception
                Return 0
            End Try
        End Function

        Public Sub StopRecord()
            If CloseRecording(m_Record) Then PostCamera(m_Session, 1, 3)
        End Sub

        ''' <summary>A new .avi in MotionRecordPath unless one is open already.</summary>
        Public Sub StartMotionRecord()
            Try
                SyncLock m_RecLock
                    If m_MotionRecord Is Nothing Then m_MotionRecord = OpenRecording(MotionRecordPath)
                End SyncLock
            Catch ex As Exception
            End Try
        End Sub

        Public Sub StopMotionRecord()
            If CloseRecording(m_MotionRecord) Then PostCamera(m_Session, 1, 3)
        End Sub

        ''' <summary>The latest frame as a new JPEG file in the folder.</summary>
        Public Sub SnapShot(ByVal folder As String)
            Try
                Dim jpeg As Byte() = m_Frame
                If jpeg IsNot Nothing Then IO.File.WriteAllBytes(NewFile(folder, ".jpg"), jpeg)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>The latest frame into exactly that file, then (2,0); (3,1) when that fails.</summary>
        Public Sub SnapshotMotion(ByVal file As String)
            Try
                Dim jpeg As Byte() = m_Frame
                If jpeg Is Nothing Then Throw New InvalidOperationException("no frame yet")
                Dim local As String = LocalPath.Map(file)
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(local))
                IO.File.WriteAllBytes(local, jpeg)
                PostCamera(m_Session, 2, 0)
            Catch ex As Exception
                PostCamera(m_Session, 3, 1)
            End Try
        End Sub

        ''' <summary>Returns -1 at once; a worker sends the mail and posts (3,0), or (3,1) on failure.</summary>
        Public Function SendEMail(ByVal host As String, ByVal from As String, ByVal [to] As String, ByVal user As String, ByVal pwd As String, ByVal attachment As String, ByVal subject As String) As Integer
            Dim session As Integer = m_Session, camera As String = RemoteHost & ":" & RemotePort
            StartWorker(Sub() PostCamera(session, 3, If(Mail(host, from, [to], user, pwd, attachment, subject, camera), 0, 1)))
            Return -1
        End Function

        Private Shared Function Mail(ByVal host As String, ByVal from As String, ByVal [to] As String, ByVal user As String, ByVal pwd As String, ByVal attachment As String, ByVal subject As String, ByVal camera As String) As Boolean
            Try
                Dim server As String = If(host, "").Trim()
                Dim port As Integer = 25, at As Integer = server.LastIndexOf(":"c), given As Integer
                If at > 0 AndAlso Integer.TryParse(server.Substring(at + 1), given) Then server = server.Substring(0, at) : port = given
                Using client As New Net.Mail.SmtpClient(server, port) With {.Timeout = 15000}, message As New Net.Mail.MailMessage()
                    If Not String.IsNullOrEmpty(user) Then client.Credentials = New Net.NetworkCredential(user, pwd)
                    message.From = New Net.Mail.MailAddress(from)
                    For Each address As String In If([to], "").Split(";"c, ","c)
                        If address.Trim() <> "" Then message.To.Add(address.Trim())
                    Next
                    message.Subject = If(subject, "")
                    message.Body = "Picture from camera " & camera & ", " & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "."
                    ' Read into memory, so the file is not held open while the mail is sent.
                    Dim file As String = LocalPath.Map(attachment)
                    If file <> "" AndAlso IO.File.Exists(file) Then
                        Dim kind As String = If(file.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase), "image/jpeg", "application/octet-stream")
                        message.Attachments.Add(New Net.Mail.Attachment(New IO.MemoryStream(IO.File.ReadAllBytes(file)), IO.Path.GetFileName(file), kind))
                    End If
                    client.Send(message)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>No sound device here: the listening state is kept and announced.</summary>
        Public Sub AudioListen()
            If Not m_Listening AndAlso m_Playing Then Say("listening")
            m_Listening = True
        End Sub

        ''' <summary>The focused camera's sound is played: a listening camera says when it gains or loses the focus.</summary>
        Public Property FocusCamera As Boolean
            Get
                Return m_Focus
            End Get
            Set(ByVal value As Boolean)
                If value <> m_Focus AndAlso m_Listening AndAlso m_Playing Then Say(If(value, "heard", "no longer heard"))
                m_Focus = value
            End Set
        End Property

        Public Sub StopAudioListen()
            If m_Listening AndAlso m_Playing Then Say("stopped listening")
            m_Listening = False
        End Sub

        ''' <summary>-1 talking (also when this camera talks already), 1 another camera talks,
        ''' 3 the camera cannot be reached, 4 it reports no speaker (no AudioOut=1).</summary>
        Public Function AudioTalk() As Integer
            SyncLock s_TalkLock
                If s_Talking IsNot Nothing Then Return If(s_Talking Is Me, -1, 1)
            End SyncLock
            Dim reply As String = GetCGICmd(ParamPath)
            If reply = "" Then Return 3
            If Not Array.Exists(reply.Split(ControlChars.Cr, ControlChars.Lf), Function(line) line.Trim().Equals("AudioOut=1", StringComparison.OrdinalIgnoreCase)) Then Return 4
            SyncLock s_TalkLock
                If s_Talking IsNot Nothing AndAlso s_Talking IsNot Me Then Return 1
                s_Talking = Me
            End SyncLock
            Say("talking")
            Return -1
        End Function

        Public Sub StopAudioTalk()
            SyncLock s_TalkLock
                If s_Talking IsNot Me Then Exit Sub
                s_Talking = Nothing
            End SyncLock
            Say("stopped talking")
        End Sub

        Private Sub Say(ByVal what As String)
            Console.WriteLine("ULV " & RemoteHost & ":" & RemotePort & ": " & what)
        End Sub

        Private Shared Sub StartWorker(ByVal work As Threading.ThreadStart)
            Dim worker As New Threading.Thread(work) With {.IsBackground = True}
            worker.Start()
        End Sub

        ' ---- events: posted to the UI thread, dropped when Stop or Dispose came in between ----

        Private Sub PostCamera(ByVal session As Integer, ByVal param1 As Integer, ByVal param2 As Integer)
            Post(session, Sub() RaiseEvent CameraEvent(Me, New _IULVEvents_CameraEventEvent(param1, param2)))
        End Sub

        Private Sub Post(ByVal session As Integer, ByVal raise As Action)
            Try
                m_Context.Post(Sub(state)
                                   If Not m_Disposed AndAlso session = m_Session Then raise()
                               End Sub, Nothing)
            Catch ex As Exception
            End Try
        End Sub

        ' ---- HTTP ----

        ''' <summary>
        ''' GET http://host:port/path, Basic auth sent at once: the body, or Nothing with status set
        ''' to the HTTP error code (0 when nothing answered).
        ''' </summary>
        Private Function Fetch(ByVal host As String, ByVal port As Integer, ByVal user As String, ByVal pwd As String, ByVal path As String, ByRef status As Integer) As Byte()
            status = 0
            Try
                If Not path.StartsWith("/") Then path = "/" & path
                Dim request As Net.HttpWebRequest = CType(Net.WebRequest.Create("http://" & host & ":" & port & path), Net.HttpWebRequest)
                request.Timeout = 3000
                request.ReadWriteTimeout = 3000
                request.KeepAlive = False
                request.Proxy = Nothing
                If EnableProxyServer AndAlso ProxyServerAddress <> "" AndAlso Not (BypassLocalIP AndAlso IsLocal(host)) Then request.Proxy = New Net.WebProxy(ProxyServerAddress, ProxyServerPort)
                If user <> "" OrElse pwd <> "" Then request.Headers(Net.HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(user & ":" & pwd))
                Using response As Net.WebResponse = request.GetResponse(), body As New IO.MemoryStream()
                    response.GetResponseStream().CopyTo(body)
                    Return body.ToArray()
                End Using
            Catch ex As Net.WebException When TypeOf ex.Response Is Net.HttpWebResponse
                status = CInt(CType(ex.Response, Net.HttpWebResponse).StatusCode)
                ex.Response.Close()
            Catch ex As Exception
            End Try
            Return Nothing
        End Function

        ''' <summary>A name without dots, a loopback, private or link-local IPv4 address.</summary>
        Private Shared Function IsLocal(ByVal host As String) As Boolean
            Dim address As Net.IPAddress = Nothing
            If Not Net.IPAddress.TryParse(host, address) Then Return Not host.Contains(".")
            Dim b As Byte() = address.GetAddressBytes()
            Return Net.IPAddress.IsLoopback(address) OrElse b.Length = 4 AndAlso (b(0) = 10 OrElse (b(0) = 172 AndAlso b(1) >= 16 AndAlso b(1) < 32) OrElse (b(0) = 192 AndAlso b(1) = 168) OrElse (b(0) = 169 AndAlso b(1) = 254))
        End Function

        ' ---- the worker ----

        ''' <summary>Fetches frames until Play or Stop is called again; posts link changes (4,x).</summary>
        Private Sub Watch(ByVal run As Integer, ByVal session As Integer)
            Dim link As Integer = 1, lastMotion As Date = Date.MinValue
            Dim history As New List(Of KeyValuePair(Of Date, Single()))
            PostCamera(session, 4, 1)
            Do
                Dim started As Date = Date.UtcNow, status As Integer, wait As Integer = FrameInterval, state As Integer
                Dim jpeg As Byte() = Fetch(RemoteHost, RemotePort, UserName, Password, FramePath, status)
                If run <> Threading.Volatile.Read(m_Run) Then Exit Do
                If jpeg IsNot Nothing AndAlso TakeFrame(run, session, jpeg, history, lastMotion) Then
                    state = 0
                ElseIf status = 401 Then
                    state = 2 : wait = 2000
                Else
                    state = 1 : wait = 1000
                End If
                If state <> link Then link = state : PostCamera(session, 4, link)
                Threading.Thread.Sleep(Math.Max(0, wait - CInt((Date.UtcNow - started).TotalMilliseconds)))
            Loop While run = Threading.Volatile.Read(m_Run)
        End Sub

        ''' <summary>Decodes a frame, records it, has it drawn and watches it; False when it is no picture.</summary>
        Private Function TakeFrame(ByVal run As Integer, ByVal session As Integer, ByVal jpeg As Byte(), ByVal history As List(Of KeyValuePair(Of Date, Single())), ByRef lastMotion As Date) As Boolean
            Dim grey As Single()
            Try
                Using stream As New IO.MemoryStream(jpeg), picture As New Bitmap(stream)
                    grey = GreyGrid(picture)
                    SyncLock m_RecLock
                        If run <> m_Run Then Return True
                        m_Frame = jpeg
                        m_FrameWidth = picture.Width
                        m_FrameHeight = picture.Height
                        m_Record = Feed(m_Record, session, False)
                        m_MotionRecord = Feed(m_MotionRecord, session, True)
                    End SyncLock
                    If PreviewHWND <> 0 AndAlso Threading.Volatile.Read(m_DrawPending) = 0 Then
                        Dim scaled As New Bitmap(If(PreviewWidth > 0, PreviewWidth, picture.Width), If(PreviewHeight > 0, PreviewHeight, picture.Height))
                        Using g As Graphics = Graphics.FromImage(scaled)
                            g.DrawImage(picture, 0, 0, scaled.Width, scaled.Height)
                        End Using
                        m_DrawPending = 1
                        m_Context.Post(Sub(state) DrawFrame(run, scaled), Nothing)
                    End If
                End Using
            Catch ex As Exception
                m_DrawPending = 0
                Return False
            End Try
            DetectMotion(session, grey, history, lastMotion)
            Return True
        End Function

        ''' <summary>UI thread: the frame becomes the BackgroundImage of the PreviewHWND panel.</summary>
        Private Sub DrawFrame(ByVal run As Integer, ByVal frame As Bitmap)
            m_DrawPending = 0
            Try
                Dim target As Control = If(m_Disposed OrElse run <> m_Run, Nothing, Control.FromHandle(New IntPtr(PreviewHWND)))
                If target Is Nothing OrElse target.IsDisposed Then
                    frame.Dispose()
                    Exit Sub
                End If
                If target IsNot m_ShownOn Then Unshow()
                Dim previous As Image = m_Shown
                target.BackgroundImage = frame
                m_Shown = frame
                m_ShownOn = target
                If previous IsNot Nothing Then previous.Dispose()
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>UI thread: takes the frame this control set off its panel.</summary>
        Private Sub Unshow()
            If m_Shown Is Nothing Then Exit Sub
            Try
                If Not m_ShownOn.IsDisposed AndAlso m_ShownOn.BackgroundImage Is m_Shown Then m_ShownOn.BackgroundImage = Nothing
                m_Shown.Dispose()
            Catch ex As Exception
            End Try
            m_Shown = Nothing
            m_ShownOn = Nothing
        End Sub

        ' ---- recording (under m_RecLock) ----

        ''' <summary>
        ''' Appends the latest frame; Nothing once the file is closed: at RecFileSize MB with (1,2),
        ''' on a write error (disk full) with (1,1). A motion recording goes on in a new file instead.
        ''' </summary>
        Private Function Feed(ByVal writer As AviWriter, ByVal session As Integer, ByVal motion As Boolean) As AviWriter
            If writer Is Nothing Then Return Nothing
            Try
                writer.AddFrame(m_Frame, m_FrameWidth, m_FrameHeight)
                If RecFileSize <= 0 OrElse writer.Length < RecFileSize * 1048576L Then Return writer
                writer.Close()
                If motion Then Return OpenRecording(MotionRecordPath)
                PostCamera(session, 1, 2)
            Catch ex As Exception
                writer.Abandon()
                PostCamera(session, 1, 1)
            End Try
            Return Nothing
        End Function

        Private Shared Function OpenRecording(ByVal folder As String) As AviWriter
            Return New AviWriter(NewFile(folder, ".avi"), FrameInterval * 1000)
        End Function

        ''' <summary>True when a recording was open and is closed now.</summary>
        Private Function CloseRecording(ByRef writer As AviWriter) As Boolean
            SyncLock m_RecLock
                If writer Is Nothing Then Return False
                writer.Abandon()
                writer = Nothing
            End SyncLock
            Return True
        End Function

        ''' <summary>A new file named after the clock in the folder (mapped, created when missing).</summary>
        Private Shared Function NewFile(ByVal folder As String, ByVal extension As String) As String
            Dim local As String = LocalPath.Map(folder)
            If local = "" Then Throw New IO.DirectoryNotFoundException("no folder")
            IO.Directory.CreateDirectory(local)
            Dim name As String = Date.Now.ToString("yyyyMMdd_HHmmss_fff", Globalization.CultureInfo.InvariantCulture)
            Dim file As String = IO.Path.Combine(local, name & extension)
            For n As Integer = 1 To 1000
                If Not IO.File.Exists(file) Then Exit For
                file = IO.Path.Combine(local, name & "_" & n & extension)
            Next
            Return file
        End Function

        ' ---- motion detection ----

        ''' <summary>
        ''' Compares the frame's grey grid with the one about half a second older (so a slow block
        ''' shows too) and posts MotionDetectEvent(window + 1, 1) at most once a second.
        ''' </summary>
        Private Sub DetectMotion(ByVal session As Integer, ByVal grey As Single(), ByVal history As List(Of KeyValuePair(Of Date, Single())), ByRef lastMotion As Date)
            Dim now As Date = Date.UtcNow
            history.Add(New KeyValuePair(Of Date, Single())(now, grey))
            While history.Count > 1 AndAlso (now - history(1).Key).TotalMilliseconds >= 500
                history.RemoveAt(0)
            End While
            If history.Count < 2 OrElse (now - lastMotion).TotalMilliseconds < 1000 Then Exit Sub
            Dim window As Integer = MovingWindow(history(0).Value, grey)
            If window < 0 Then Exit Sub
            lastMotion = now
            Post(session, Sub() RaiseEvent MotionDetectEvent(Me, New _IULVEvents_MotionDetectEventEvent(window + 1, 1)))
        End Sub

        ''' <summary>
        ''' The first third (left to right) with MotionSensitivityK > 0 whose mean grey change is
        ''' above 1 + (100 - sensitivity) / 10 levels (6 at 50: a 60x60 block moving 20 px/s in
        ''' 320x240 gives about 7, a changing clock text under 1), or -1.
        ''' </summary>
        Private Function MovingWindow(ByVal before As Single(), ByVal after As Single()) As Integer
            Dim sensitivity As Integer() = {MotionSensitivity0, MotionSensitivity1, MotionSensitivity2}
            For k As Integer = 0 To 2
                If sensitivity(k) <= 0 Then Continue For
                Dim change As Single = 0, cells As Integer = 0
                For y As Integer = 0 To GridHeight - 1
                    For x As Integer = k * GridWidth \ 3 To (k + 1) * GridWidth \ 3 - 1
                        change += Math.Abs(after(y * GridWidth + x) - before(y * GridWidth + x))
                        cells += 1
                    Next
                Next
                If change / cells > 1 + (100 - Math.Min(100, sensitivity(k))) / 10 Then Return k
            Next
            Return -1
        End Function

        ''' <summary>The picture's mean grey level (0-255) on a GridWidth x GridHeight grid.</summary>
        Private Shared Function GreyGrid(ByVal picture As Bitmap) As Single()
            Dim w As Integer = picture.Width, h As Integer = picture.Height
            Dim data As Imaging.BitmapData = picture.LockBits(New Rectangle(0, 0, w, h), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format24bppRgb)
            Dim bytes(data.Stride * h - 1) As Byte
            Runtime.InteropServices.Marshal.Copy(data.Scan0, bytes, 0, bytes.Length)
            picture.UnlockBits(data)
            Dim grey(GridWidth * GridHeight - 1) As Single, counts(GridWidth * GridHeight - 1) As Integer
            For y As Integer = 0 To h - 1
                For x As Integer = 0 To w - 1
                    Dim i As Integer = y * data.Stride + x * 3, cell As Integer = (y * GridHeight \ h) * GridWidth + x * GridWidth \ w
                    grey(cell) += 0.114F * bytes(i) + 0.587F * bytes(i + 1) + 0.299F * bytes(i + 2)
                    counts(cell) += 1
                Next
            Next
            For cell As Integer = 0 To grey.Length - 1
                grey(cell) /= Math.Max(1, counts(cell))
            Next
            Return grey
        End Function

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
