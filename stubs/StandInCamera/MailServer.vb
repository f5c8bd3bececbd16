' Stand-in for the mail (SMTP) server ZenbeNix sends its alarm mails to, written for this project:
' a minimal SMTP dialog on 127.0.0.1 that stores each message as a .eml file in a folder.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace StandIn
    Public Class MailServer
        Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591) ' keeps every byte as it came
        Private ReadOnly _listener As LoopbackListener
        Private ReadOnly _folder As String
        Private _received As Integer
        Private _counter As Integer

        Private Sub New(ByVal port As Integer, ByVal folder As String)
            _folder = Path.GetFullPath(folder)
            Directory.CreateDirectory(_folder)
            _listener = New LoopbackListener(port, AddressOf HandleClient)
        End Sub

        ''' <summary>Listens on 127.0.0.1:port (0 = any free port); messages go to folder.</summary>
        Public Shared Function Start(ByVal port As Integer, ByVal folder As String) As MailServer
            Return New MailServer(port, folder)
        End Function

        Public ReadOnly Property Port As Integer
            Get
                Return _listener.Port
            End Get
        End Property

        ''' <summary>Number of messages stored so far.</summary>
        Public ReadOnly Property Received As Integer
            Get
                Return Interlocked.CompareExchange(_received, 0, 0)
            End Get
        End Property

        Public Sub [Stop]()
            _listener.Stop()
        End Sub

        Private Sub HandleClient(ByVal client As TcpClient)
            Dim stream = client.GetStream()
            Dim reader As New StreamReader(stream, Latin1)
            Dim writer As New StreamWriter(stream, Latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
            writer.WriteLine("220 localhost stand-in SMTP ready")
            Do
                Dim line = reader.ReadLine()
                If line Is Nothing Then Return
                Dim verb = line.Split(" "c)(0).ToUpperInvariant()
                Dim arg = If(line.Length > verb.Length, line.Substring(verb.Length).Trim(), "")
                Select Case verb
                    Case "EHLO"
                        writer.WriteLine("250-localhost")
                        writer.WriteLine("250-AUTH PLAIN LOGIN")
                        writer.WriteLine("250 OK")
                    Case "HELO"
                        writer.WriteLine("250 localhost")
                    Case "AUTH"
                        Dim mechanism = arg.Split(" "c)
                        If mechanism(0).ToUpperInvariant() = "LOGIN" Then
                            If mechanism.Length < 2 Then writer.WriteLine("334 VXNlcm5hbWU6") : reader.ReadLine() ' "Username:"
                            writer.WriteLine("334 UGFzc3dvcmQ6") : reader.ReadLine()                                ' "Password:"
                        ElseIf mechanism(0).ToUpperInvariant() = "PLAIN" Then
                            If mechanism.Length < 2 Then writer.WriteLine("334 ") : reader.ReadLine()
                        Else
                            writer.WriteLine("504 Unrecognized authentication type") : Continue Do
                        End If
                        writer.WriteLine("235 2.7.0 Authentication successful") ' any credentials will do
                    ' These commands are accepted without looking at addresses or their order, so
                    ' DATA works even with no recipient given; an SMTP server checks the sequence
                    ' and may answer 503.
                    Case "MAIL", "RCPT", "RSET", "NOOP"
                        writer.WriteLine("250 OK")
                    Case "DATA"
                        writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                        Dim message As New StringBuilder()
                        Do
                            Dim dataLine = reader.ReadLine()
                            If dataLine Is Nothing Then Return ' client went away mid-message: store nothing
                            If dataLine = "." Then Exit Do
                            If dataLine.StartsWith(".") Then dataLine = dataLine.Substring(1)
                            message.Append(dataLine).Append(vbCrLf)
                        Loop
                        ' The message is stored exactly as sent, minus dot-stuffing: no Received
                        ' or Return-Path line is added, unlike an SMTP server, which prepends
                        ' trace lines.
                        Dim n = Store(message.ToString())
                        writer.WriteLine("250 OK queued as " & n)
                    Case "QUIT"
                        writer.WriteLine("221 Bye")
                        Return
                    Case Else
                        writer.WriteLine("502 Command not implemented")
                End Select
            Loop
        End Sub

        Private Function Store(ByVal message As String) As Integer
            Dim n = Interlocked.Increment(_counter)
            Directory.CreateDirectory(_folder)
            Dim file = Path.Combine(_folder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & n & ".eml")
            IO.File.WriteAllText(file, message, Latin1)
            Interlocked.Increment(_received)
            Return n
        End Function
    End Class
End Namespace
