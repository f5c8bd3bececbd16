' Stand-in for the IP cameras and the mail server ZenbeNix talks to, written for this project:
' the console program that starts them on 127.0.0.1 and runs until Ctrl+C or SIGTERM ends it.
Imports System.Collections.Generic
Imports System.Threading

Namespace StandIn
    Module Program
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

            CameraServer.Labelled = True
            Try
                For Each spec In cameras
                    Dim colon = spec.IndexOf(":"c)
                    Dim name = If(colon < 0, "", spec.Substring(colon + 1))
                    Dim cam = CameraServer.Start(Integer.Parse(If(colon < 0, spec, spec.Substring(0, colon))), name, user, password)
                    Console.WriteLine("camera {0} on http://127.0.0.1:{1} ({2}/{3})", cam.Name, cam.Port, user, password)
                Next
                Dim mail = MailServer.Start(smtpPort, mailDir)
                Console.WriteLine("smtp on 127.0.0.1:{0}, messages in {1}", mail.Port, mailDir)
            Catch ex As Exception
                Console.Error.WriteLine("cannot start: " & ex.Message)
                Environment.Exit(1)
            End Try

            Console.WriteLine("running; stop with Ctrl+C or SIGTERM")
            Thread.Sleep(Timeout.Infinite)
        End Sub
    End Module
End Namespace
