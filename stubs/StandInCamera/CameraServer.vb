' Stand-in for the IP cameras ZenbeNix talks to, written for this project: a tiny HTTP camera on
' 127.0.0.1 with the CGI replies the program reads and a JPEG picture with optional "motion".
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace StandIn
    Public Class CameraServer
        Private Shared ReadOnly DrawLock As New Object() ' libgdiplus is happier drawing one picture at a time
        ''' <summary>Name and time in the picture: set by the console program only. Text drawing
        ''' (pango) is not safe beside another thread's, such as the UI thread of an in-process test.</summary>
        Public Shared Labelled As Boolean
        Private ReadOnly _listener As LoopbackListener
        Private ReadOnly _name, _user, _password As String
        Private _motion As Integer ' 0/1, read and written with Interlocked

        Private Sub New(ByVal port As Integer, ByVal name As String, ByVal user As String, ByVal password As String)
            _user = If(user, "")
            _password = If(password, "")
            _listener = New LoopbackListener(port, AddressOf HandleClient)
            _name = If(String.IsNullOrEmpty(name), "Camera-" & _listener.Port, name)
        End Sub

        ''' <summary>Listens on 127.0.0.1:port (0 = any free port) and returns once listening.</summary>
        Public Shared Function Start(ByVal port As Integer, Optional ByVal name As String = "", Optional ByVal user As String = "admin", Optional ByVal password As String = "admin") As CameraServer
            Return New CameraServer(port, name, user, password)
        End Function

        Public ReadOnly Property Port As Integer
            Get
                Return _listener.Port
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        ''' <summary>While True the picture shows a bright block moving across it.</summary>
        Public Property Motion As Boolean
            Get
                Return Interlocked.CompareExchange(_motion, 0, 0) <> 0
            End Get
            Set(ByVal value As Boolean)
                Interlocked.Exchange(_motion, If(value, 1, 0))
            End Set
        End Property

        Public Sub [Stop]()
            _listener.Stop()
        End Sub

        ''' <summary>
        ''' A camera reports its fixed hardware address, but here the last two bytes come from the
        ''' port, so port 8081 (0x1F91) reports 00:0F:0D:00:1F:91 and each port gets its own
        ''' address.
        ''' </summary>
        Private ReadOnly Property Mac As String
            Get
                Return String.Format("00:0F:0D:00:{0:X2}:{1:X2}", (Port >> 8) And &HFF, Port And &HFF)
            End Get
        End Property

        Private Sub HandleClient(ByVal client As TcpClient)
            Dim stream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim requestLine = reader.ReadLine()
            If String.IsNullOrEmpty(requestLine) Then Return
            Dim auth = ""
            Do ' headers, up to the empty line
                Dim header = reader.ReadLine()
                If String.IsNullOrEmpty(header) Then Exit Do
                If header.StartsWith("Authorization:", StringComparison.OrdinalIgnoreCase) Then auth = header.Substring(14).Trim()
            Loop
            Dim parts = requestLine.Split(" "c)
            If parts.Length < 2 Then Reply(stream, "400 Bad Request", "text/plain", Lines("Bad request")) : Return
            If parts(0) <> "GET" Then Reply(stream, "405 Method Not Allowed", "text/plain", Lines("Only GET")) : Return
            Dim path = parts(1), query = ""
            Dim q = path.IndexOf("?"c)
            If q >= 0 Then query = path.Substring(q + 1) : path = path.Substring(0, q)

            Select Case path.ToLowerInvariant()
                Case "/cgi/search.cgi"
                    Reply(stream, "200 OK", "text/plain", Lines("ServerName=" & _name, "ServerLocation=Lab", "MacAddress=" & Mac, "HttpPort=" & Port))
                Case "/test/motion"
                    For Each pair In query.Split("&"c)
                        If pair = "on=1" Then Motion = True
                        If pair = "on=0" Then Motion = False
                    Next
                    Reply(stream, "200 OK", "text/plain", Lines("motion=" & If(Motion, "1", "0")))
                Case "/cgi/admin/param.cgi", "/cgi/motion/md.cgi", "/cgi/jpg/image.cgi"
                    If Not Authorized(auth) Then
                        Reply(stream, "401 Unauthorized", "text/plain", Lines("Unauthorized"), "WWW-Authenticate: Basic realm=""camera""" & vbCrLf)
                    ElseIf path.EndsWith("param.cgi") Then
                        Reply(stream, "200 OK", "text/plain", Lines("ServerName=" & _name, "ServerLocation=Lab", "MacAddress=" & Mac, "AudioOut=1"))
                    ElseIf path.EndsWith("md.cgi") Then
                        Reply(stream, "200 OK", "text/plain", Lines("id=0", "sensitivity=50", "id=1", "sensitivity=50", "id=2", "sensitivity=50"))
                    Else
                        Reply(stream, "200 OK", "image/jpeg", Picture())
                    End If
                Case Else
                    Reply(stream, "404 Not Found", "text/plain", Lines("Not found"))
            End Select
        End Sub

        Private Function Authorized(ByVal auth As String) As Boolean
            If Not auth.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase) Then Return False
            Try
                Dim pair = Encoding.UTF8.GetString(Convert.FromBase64String(auth.Substring(6).Trim()))
                Return pair = _user & ":" & _password
            Catch ex As FormatException
                Return False
            End Try
        End Function

        Private Shared Function Lines(ByVal ParamArray items() As String) As Byte()
            Dim sb As New StringBuilder()
            For Each item In items
                sb.Append(item).Append(vbCrLf)
            Next
            Return Encoding.ASCII.GetBytes(sb.ToString())
        End Function

        Private Shared Sub Reply(ByVal stream As Stream, ByVal status As String, ByVal contentType As String, ByVal body() As Byte, Optional ByVal extraHeaders As String = "")
            Dim head = "HTTP/1.0 " & status & vbCrLf &
                       "Content-Type: " & contentType & vbCrLf &
                       "Content-Length: " & body.Length & vbCrLf &
                       extraHeaders &
                       "Connection: close" & vbCrLf & vbCrLf
            Dim headBytes = Encoding.ASCII.GetBytes(head)
            stream.Write(headBytes, 0, headBytes.Length)
            stream.Write(body, 0, body.Length)
            stream.Flush()
        End Sub

        ''' <summary>A 320x240 grey scene, with Labelled the name and the time; with Motion a white 60x60 block
        ''' jumping to one of 7 positions every 200 ms, so frames 200 ms apart differ strongly.</summary>
        Private Function Picture() As Byte()
            SyncLock DrawLock
                Using bmp As New Bitmap(320, 240), g = Graphics.FromImage(bmp), ms As New MemoryStream()
                    g.Clear(Color.FromArgb(128, 128, 128))
                    Using dark As New SolidBrush(Color.FromArgb(90, 90, 90)), light As New SolidBrush(Color.FromArgb(170, 170, 170))
                        g.FillRectangle(dark, 20, 40, 90, 70)
                        g.FillEllipse(light, 200, 30, 80, 80)
                        g.FillRectangle(dark, 0, 215, 320, 25)
                    End Using
                    If Labelled Then
                        Using big As New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold), small As New Font(FontFamily.GenericSansSerif, 8)
                            g.DrawString(_name, big, Brushes.Black, 8, 8)
                            g.DrawString(DateTime.Now.ToString("HH:mm:ss"), small, Brushes.Black, 262, 222)
                        End Using
                    End If
                    If Motion Then
                        Dim stepIndex = (DateTime.UtcNow.Ticks \ TimeSpan.TicksPerMillisecond \ 200) Mod 7
                        g.FillRectangle(Brushes.White, CInt(stepIndex * 260 \ 6), 130, 60, 60)
                    End If
                    bmp.Save(ms, ImageFormat.Jpeg)
                    Return ms.ToArray()
                End Using
            End SyncLock
        End Function
    End Class
End Namespace
