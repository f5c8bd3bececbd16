' Stand-in for the IP cameras and the mail server ZenbeNix talks to, written for this project:
' the console program that starts them on 127.0.0.1 and runs until Ctrl+C (or Ctrl+D on a terminal).
Imports System.Collections.Generic
Imports System.Threading

Namespace StandIn
    Module Program
        Private ReadOnly Quit As New ManualResetEvent(False)

        Private Declare Function isatty Lib "libc" (ByVal fd As Integer) As Integer
        Private Declare Function tcgetpgrp Lib "libc" (ByVal fd As Integer) As Integer
        Private Declare Function getpgrp Lib "libc" () As Integer

        Sub Main(ByVal args As String())
            Dim user = "admin", password = "admin", smtpPort = 2525, mailDir = "./mail"
            Dim cameras As New List(Of String)
            Try
                Dim i = 0
                While i < args.Length
                    Select Case args(i)
                        Case "--user" : i += 1 : user = args(i)
                        Case "--password" : i += 1 : password = args(i)
                        Case "--smtp" : i += 1 : smtpPort = Integer.Parse(args(i))
                        Case "--mail-dir" : i += 1 : mailDir = args(i)
                        Case Else
                            Integer.Parse(args(i).Split(":"c)(0)) ' must start with a port number
                            cameras.Add(args(i))
                    End Select
                    i += 1
                End While
            Catch ex As Exception
                Console.Error.WriteLine("usage: StandInCamera [--user U] [--password P] [--smtp PORT] [--mail-dir DIR] [port[:name] ...]")
                Environment.Exit(2)
            End Try
            If cameras.Count = 0 Then cameras.AddRange({"8081", "8082"})

            ' A job started with "&" from a terminal must not touch the terminal: Mono's console
            ' driver (started by CancelKeyPress) changes its settings, and the shell would stop us.
            Dim terminal = IsTerminal(), foreground = terminal AndAlso InForeground()
            If foreground OrElse Not terminal Then
                ' before printing: on a terminal Mono's console driver starts here and clears the screen
                AddHandler Console.CancelKeyPress, Sub(sender, e)
                                                       e.Cancel = True
                                                       Quit.Set()
                                                   End Sub
            End If

            Dim started As New List(Of Action)
            Try
                For Each spec In cameras
                    Dim colon = spec.IndexOf(":"c)
                    Dim name = If(colon < 0, "", spec.Substring(colon + 1))
                    Dim cam = CameraServer.Start(Integer.Parse(If(colon < 0, spec, spec.Substring(0, colon))), name, user, password)
                    started.Add(AddressOf cam.Stop)
                    Console.WriteLine("camera {0} on http://127.0.0.1:{1} ({2}/{3})", cam.Name, cam.Port, user, password)
                Next
                Dim mail = MailServer.Start(smtpPort, mailDir)
                started.Add(AddressOf mail.Stop)
                Console.WriteLine("smtp on 127.0.0.1:{0}, messages in {1}", mail.Port, mailDir)
            Catch ex As Exception
                Console.Error.WriteLine("cannot start: " & ex.Message)
                started.ForEach(Sub(s) s())
                Environment.Exit(1)
            End Try

            If foreground Then
                Console.WriteLine("press Ctrl+C or Ctrl+D to stop")
                Dim t As New Thread(AddressOf WatchTerminal)
                t.IsBackground = True
                t.Start()
            Else
                ' stdin redirected or already at its end (tests, scripts): it does not stop us
                Console.WriteLine("running; stop with Ctrl+C or SIGTERM")
            End If
            Quit.WaitOne()
            started.ForEach(Sub(s) s())
            Console.WriteLine("stopped")
        End Sub

        ' Ctrl+D on the terminal stops the servers. Mono's console driver has put the terminal in raw
        ' mode, so Ctrl+D arrives as a key rather than as the end of the input.
        Private Sub WatchTerminal()
            Try
                Do
                    If Console.KeyAvailable Then
                        Dim key = Console.ReadKey(True)
                        If key.KeyChar = ChrW(4) OrElse (key.Key = ConsoleKey.D AndAlso (key.Modifiers And ConsoleModifiers.Control) <> 0) Then Exit Do
                    ElseIf Quit.WaitOne(100) Then
                        Return
                    End If
                Loop
                Quit.Set()
            Catch ex As Exception
                ' the terminal cannot be read after all: leave stopping to Ctrl+C
            End Try
        End Sub

        Private Function IsTerminal() As Boolean
            Try
                Return isatty(0) = 1 AndAlso isatty(1) = 1
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Function InForeground() As Boolean
            Try
                Return tcgetpgrp(0) = getpgrp()
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Module
End Namespace
