' Stand-in for the LAN device search ActiveX control (AxSEARCHDEVICELib.AxSearchDev). It also
' stood in for the sound card and the shell in ZenbeNix: beep and music are announced on
' standard output, files and links go to the desktop opener when there is one.
Namespace AxSEARCHDEVICELib
    Public Class _ISearchDevEvents_FoundDeviceEvent
        Public param1 As Integer
        Public param2 As Integer

        Public Sub New(ByVal param1 As Integer, ByVal param2 As Integer)
            Me.param1 = param1
            Me.param2 = param2
        End Sub
    End Class

    ''' <summary>
    ''' Derives from Control rather than from AxHost, as an imported ActiveX wrapper does, so no
    ''' ActiveX control is ever created or hosted; the constructor keeps it invisible.
    ''' </summary>
    Public Class AxSearchDev
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' Where SearchDevice looks: host:port entries split on "," or ";". The default is the
        ''' stand-in cameras' default ports on this machine.
        ''' </summary>
        Public Const TargetsVariable As String = "ZENBENIX_SEARCH_TARGETS"
        Public Const DefaultTargets As String = "127.0.0.1:8081,127.0.0.1:8082"

        Private ReadOnly m_Context As Threading.SynchronizationContext
        Private ReadOnly m_Found As New List(Of String())
        Private m_sMusic As String = ""

        Public Event FoundDevice(ByVal sender As Object, ByVal e As _ISearchDevEvents_FoundDeviceEvent)
        Public Event FoundComplete As EventHandler

        Public Sub New()
            m_Context = If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext())
            Visible = False
        End Sub

        ''' <summary>
        ''' This property is only stored and nothing here reads or applies it, whereas on an AxHost
        ''' wrapper it carries the control's persisted state.
        ''' </summary>
        Public Property OcxState As AxHost.State
        ''' <summary>Selects the search result that the FoundDevice* properties read.</summary>
        Public Property FoundIndex As Integer

        Public ReadOnly Property FoundDeviceIP As String
            Get
                Return Found(0)
            End Get
        End Property

        Public ReadOnly Property FoundDeviceName As String
            Get
                Return Found(1)
            End Get
        End Property

        Public ReadOnly Property FoundDeviceMAC As String
            Get
                Return Found(2)
            End Get
        End Property

        Public ReadOnly Property FoundDeviceLocation As String
            Get
                Return Found(3)
            End Get
        End Property

        Public ReadOnly Property FoundHttpPort As Integer
            Get
                Dim port As Integer
                Integer.TryParse(Found(4), port)
                Return port
            End Get
        End Property

        Private Function Found(ByVal field As Integer) As String
            If FoundIndex < 0 OrElse FoundIndex >= m_Found.Count Then Return ""
            Return m_Found(FoundIndex)(field)
        End Function

        ''' <summary>
        ''' Returns at once. Each target answering GET /cgi/search.cgi is posted as FoundDevice
        ''' (param2 is its 1-based number); FoundComplete always follows.
        ''' </summary>
        Public Sub SearchDevice()
            m_Found.Clear()
            Dim targets As String = If(Environment.GetEnvironmentVariable(TargetsVariable), DefaultTargets)
            Dim worker As New Threading.Thread(Sub() Search(targets))
            worker.IsBackground = True
            worker.Start()
        End Sub

        Private Sub Search(ByVal targets As String)
            For Each target As String In targets.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim device As String() = Probe(target.Trim())
                If device IsNot Nothing Then
                    m_Context.Post(Sub(state)
                                       m_Found.Add(device)
                                       RaiseEvent FoundDevice(Me, New _ISearchDevEvents_FoundDeviceEvent(m_Found.Count, m_Found.Count))
                                   End Sub, Nothing)
                End If
            Next
            m_Context.Post(Sub(state) RaiseEvent FoundComplete(Me, EventArgs.Empty), Nothing)
        End Sub

        ''' <summary>IP, name, MAC, location and HTTP port of the device at host:port, or Nothing.</summary>
        Private Shared Function Probe(ByVal target As String) As String()
            Try
                Dim host As String = target.Substring(0, target.LastIndexOf(":"c))
                Dim request As Net.HttpWebRequest = CType(Net.WebRequest.Create("http://" & target & "/cgi/search.cgi"), Net.HttpWebRequest)
                request.Timeout = 2000
                request.Proxy = Nothing
                Dim body As String
                Using response As Net.WebResponse = request.GetResponse(), reader As New IO.StreamReader(response.GetResponseStream())
                    body = reader.ReadToEnd()
                End Using
                Dim device As String() = {host, "", "", "", target.Substring(target.LastIndexOf(":"c) + 1)}
                For Each line As String In body.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                    Dim at As Integer = line.IndexOf("="c)
                    If at < 0 Then Continue For
                    Dim value As String = line.Substring(at + 1)
                    Select Case line.Substring(0, at).ToUpperInvariant()
                        Case "SERVERNAME" : device(1) = value
                        Case "MACADDRESS" : device(2) = value
                        Case "SERVERLOCATION" : device(3) = value
                        Case "HTTPPORT" : device(4) = value
                    End Select
                Next
                Return device
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Public Sub Beep()
            Console.WriteLine("SearchDev: beep")
        End Sub

        Public Sub PlayMusicFile(ByVal file As String)
            m_sMusic = file
            Console.WriteLine("SearchDev: playing music " & file)
        End Sub

        Public Sub StopMusic()
            If m_sMusic = "" Then Exit Sub
            Console.WriteLine("SearchDev: stopped music " & m_sMusic)
            m_sMusic = ""
        End Sub

        Public Sub ShellFile(ByVal file As String)
            Open(LocalPath.Map(file))
        End Sub

        Public Function HyperLink(ByVal url As String) As Integer
            Return If(Open(url), 0, 1)
        End Function

        ''' <summary>Hands a file or URL to xdg-open when the desktop has one.</summary>
        Private Shared Function Open(ByVal target As String) As Boolean
            Try
                Process.Start(New ProcessStartInfo("xdg-open", """" & target & """") With {.UseShellExecute = False})
                Console.WriteLine("SearchDev: opened " & target)
                Return True
            Catch ex As Exception
                Console.WriteLine("SearchDev: no desktop opener for " & target)
                Return False
            End Try
        End Function

        Public Sub CreateFirewallAllowedProgram(ByVal hWnd As IntPtr)
            Console.WriteLine("SearchDev: no firewall here, nothing to allow")
        End Sub

        Public Sub DeleteFirewallAllowedProgram(ByVal hWnd As IntPtr)
            Console.WriteLine("SearchDev: no firewall here, nothing to remove")
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
