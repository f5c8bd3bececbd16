' Stand-in for the IP cameras and the mail server ZenbeNix talks to, written for this project:
' the TCP listener on 127.0.0.1 shared by both, one thread per connection.
Imports System.Collections.Generic
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Namespace StandIn
    Friend Class LoopbackListener
        Private ReadOnly _listener As TcpListener
        Private ReadOnly _handler As Action(Of TcpClient)
        Private ReadOnly _clients As New List(Of TcpClient)
        Private ReadOnly _port As Integer
        Private _stopped As Boolean

        Public Sub New(ByVal port As Integer, ByVal handler As Action(Of TcpClient))
            _handler = handler
            _listener = New TcpListener(IPAddress.Loopback, port)
            _listener.Start()
            _port = CType(_listener.LocalEndpoint, IPEndPoint).Port ' kept: after Stop the listener forgets it
            Dim t As New Thread(AddressOf AcceptLoop)
            t.IsBackground = True
            t.Start()
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                Return _port
            End Get
        End Property

        Private Sub AcceptLoop()
            Do
                Dim client As TcpClient = Nothing
                Try
                    client = _listener.AcceptTcpClient()
                Catch ex As Exception
                    If _stopped Then Return
                    Thread.Sleep(50) ' a failed accept is not fatal: try again
                    Continue Do
                End Try
                SyncLock _clients
                    If _stopped Then client.Close() : Return
                    _clients.Add(client)
                End SyncLock
                Dim t As New Thread(AddressOf Serve)
                t.IsBackground = True
                t.Start(client)
            Loop
        End Sub

        Private Sub Serve(ByVal state As Object)
            Dim client = CType(state, TcpClient)
            Try
                client.ReceiveTimeout = 10000
                client.SendTimeout = 10000
                _handler(client)
            Catch ex As Exception
                ' client went away or sent nonsense: just drop the connection
            Finally
                SyncLock _clients
                    _clients.Remove(client)
                End SyncLock
                client.Close()
            End Try
        End Sub

        Public Sub [Stop]()
            SyncLock _clients
                _stopped = True
                For Each c In _clients
                    c.Close()
                Next
                _clients.Clear()
            End SyncLock
            _listener.Stop()
        End Sub
    End Class
End Namespace
