' Loads application settings from ULView.ulv into the shared SysInfo structure and checks whether
' a camera profile file can be read in full. ReadULViewProfile reads each General entry, falls
' back to a fixed default when an entry is absent, and sets the scan timer's interval from the
' scan delay. TestCameraProfile opens the file at the given path and returns a code. It rejects a
' file whose Title entry is missing or differs from the application title, then converts every
' entry of each CameraN section into local variables. Both routines use On Error GoTo, so a value
' that fails to convert sends control to an error block.
#Region "Imports"

Imports ZenbeNix.modGlobal
Imports System.Threading
Imports System.IO
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.Win32
Imports System.Net.Dns

#End Region

Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Public Functions & Subs"
#Region "Support Current Application & Testing Functions/Subs"


    ''' <summary>
    ''' Reads ULView.ulv from the executable's folder. Each entry is assigned as read, or replaced
    ''' by a fixed default when the key is absent. A present value is converted late-bound into the
    ''' SysInfo field, so text that cannot convert raises a runtime error partway through the
    ''' sequence.
    ''' </summary>
    Private Sub ReadULViewProfile()
        ' Any runtime error from this point jumps to errHandle, which includes a failed conversion
        ' or a rejected timer interval.
        On Error GoTo errHandle
        Dim sIni As New THBIniFileLib.THBIniFile
        Dim vRet As Object

        ' When the file is missing, nothing is read and no error is raised, so SysInfo keeps
        ' whatever values it already had.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\ULView.ulv") Then
            With sIni
                .Filename = My.Application.Info.DirectoryPath & "\ULView.ulv"
                .Load()

                vRet = .EntryGet("General", "Profile")
                ' EntryGet gives Nothing when the key is absent; an empty value that is present
                ' still takes the Else branch.
                If vRet Is Nothing Then
                    ' Without a Profile entry the camera profile is Camera.ini beside the
                    ' executable.
                    SysInfo.Profile = My.Application.Info.DirectoryPath & "\Camera.ini"
                Else
                    ' vRet is an Object, so the assignment converts at run time into the field's
                    ' type.
                    SysInfo.Profile = vRet
                End If

                'Record Path
                vRet = .EntryGet("General", "RecordPath")
                If vRet Is Nothing Then
                    SysInfo.RecordPath = My.Application.Info.DirectoryPath
                Else
                    SysInfo.RecordPath = vRet
                End If

                'Max Record File Size - 20MB(default)
                vRet = .EntryGet("General", "FileSize")
                If vRet Is Nothing Then
                    SysInfo.FileSize = 20
                Else
                    ' A non-numeric FileSize such as "abc" fails to convert here and jumps to
                    ' errHandle. Profile and RecordPath stay set, and every later field keeps its
                    ' old value.
                    SysInfo.FileSize = vRet
                End If

                'Max Recycle Size - 1000MB(default)
                vRet = .EntryGet("General", "RecycleSize")
                If vRet Is Nothing Then
                    SysInfo.RecycleSize = 1000
                Else
                    SysInfo.RecycleSize = vRet
                End If

                'Proxy Host
                vRet = .EntryGet("General", "ProxyServerHost")
                If vRet Is Nothing Then
                    SysInfo.ProxyServerHost = ""
                Else
                    SysInfo.ProxyServerHost = vRet
                End If

                'Proxy Port
                vRet = .EntryGet("General", "ProxyServerPort")
                If vRet Is Nothing Then
                    SysInfo.ProxyServerPort = 8080
                Else
                    SysInfo.ProxyServerPort = vRet
                End If

                'Enable Proxy Server
                vRet = .EntryGet("General", "EnableProxyServer")
                If vRet Is Nothing Then
                    SysInfo.EnableProxyServer = False
                Else
                    SysInfo.EnableProxyServer = vRet
                End If

                'By-Pass Local IP
                vRet = .EntryGet("General", "BypassLocalIP")
                If vRet Is Nothing Then
                    ' BypassLocalIP defaults to True, while EnableProxyServer defaults to False.
                    SysInfo.BypassLocalIP = True
                Else
                    SysInfo.BypassLocalIP = vRet
                End If

                'Administrator ID
                vRet = .EntryGet("General", "Data1")
                ' Data1 and Data2 are copied into SysInfo as the admin ID and password without any
                ' transformation.
                If vRet Is Nothing Then
                    SysInfo.AdminID = ""
                Else
                    SysInfo.AdminID = vRet
                End If

                'Administrator Password
                vRet = .EntryGet("General", "Data2")
                If vRet Is Nothing Then
                    SysInfo.AdminPWD = ""
                Else
                    SysInfo.AdminPWD = vRet
                End If

                'MainTimer Scan
                vRet = .EntryGet("General", "ScanDelay")
                If vRet Is Nothing Then
                    SysInfo.ScanDelay = 1
                Else
                    SysInfo.ScanDelay = vRet
                End If
                ' ScanDelay is in seconds and the Interval is in milliseconds, so the default of 1
                ' gives 1000. A ScanDelay of 0 gives an Interval of 0, which the Windows Forms
                ' Timer rejects, and control goes to errHandle.
                Me.tmrScan.Interval = SysInfo.ScanDelay * 1000


                'Mail Setting
                vRet = .EntryGet("General", "MailFrom")
                If vRet Is Nothing Then
                    SysInfo.MailFrom = ""
                Else
                    SysInfo.MailFrom = vRet
                End If

                vRet = .EntryGet("General", "MailHost")
                If vRet Is Nothing Then
                    SysInfo.MailHost = ""
                Else
                    SysInfo.MailHost = vRet
                End If

                vRet = .EntryGet("General", "MailID")
                If vRet Is Nothing Then
                    SysInfo.MailID = ""
                Else
                    SysInfo.MailID = vRet
                End If

                vRet = .EntryGet("General", "MailPWD")
                If vRet Is Nothing Then
                    SysInfo.MailPWD = ""
                Else
                    SysInfo.MailPWD = vRet
                End If

                '========Start Older-115R2 Configure================
                vRet = .EntryGet("General", "MailSubject")
                If vRet Is Nothing Then
                    SysInfo.MailSubject = ""
                Else
                    SysInfo.MailSubject = vRet
                End If

                vRet = .EntryGet("General", "MailTo")
                If vRet Is Nothing Then
                    SysInfo.MailTo = ""
                Else
                    SysInfo.MailTo = vRet
                End If

                vRet = .EntryGet("General", "MailInterval")
                If vRet Is Nothing Then
                    ' MailInterval defaults to 5 when the key is absent.
                    SysInfo.MailInterval = 5
                Else
                    SysInfo.MailInterval = vRet
                End If
                '======End Older-115R2 Configure===============
            End With
        Else
            'UL View inifile not found
        End If

        sIni = Nothing
        Exit Sub

errHandle:
        sIni = Nothing
        ' Only CamCount is reset here. Fields assigned before the failing entry keep their new
        ' values, and fields after it keep their previous ones.
        SysInfo.CamCount = 0
        'Error profile
    End Sub

    ''' <summary>
    ''' Returns -1 when the whole file was read, 2 when Title is missing, 3 when Title does not
    ''' match the application title, and 1 on any runtime error. Every value read stays in locals,
    ''' so SysInfo is never changed.
    ''' </summary>
    Private Function TestCameraProfile(ByVal sPath As String) As Integer
        On Error GoTo errHandle

        Dim sCamInfo As stCamInfo
        Dim sIni As New THBIniFileLib.THBIniFile
        Dim i, ii, iDatesSch As Integer
        Dim sSec As String
        Dim LastSendMailTime As Date
        Dim vRet As Object
        Dim bValue As Boolean

        ' sSysInfo is a local structure, so the camera count and the error-path reset below never
        ' reach the shared SysInfo.
        Dim sSysInfo As stSysInfo

        ' A path that does not exist skips the whole block and still reaches the -1 return.
        If My.Computer.FileSystem.FileExists(sPath) Then
            With sIni
                .Filename = sPath
                .Load()

                'Program title
                vRet = .EntryGet("General", "Title")
                If vRet Is Nothing Then
                    TestCameraProfile = 2
                    sIni = Nothing
                    Exit Function
                End If
                ' vRet is compared late-bound against the title string; any difference, including
                ' letter case under the default Option Compare Binary, returns 3.
                If vRet <> My.Application.Info.Title.ToString Then
                    TestCameraProfile = 3
                    sIni = Nothing
                    Exit Function
                End If

                'Total Camera
                vRet = .EntryGet("General", "TotalCamera")
                ' An absent TotalCamera gives a count of 0, so the camera loop does not run.
                If vRet Is Nothing Then
                    sSysInfo.CamCount = 0
                Else
                    sSysInfo.CamCount = vRet
                End If

                ' Str returns a leading space for non-negative numbers, which Trim$ removes: for i
                ' = 0, Str gives " 0" and the section name becomes "Camera0".
                For i = 0 To sSysInfo.CamCount - 1
                    sSec = "Camera" + Trim$(Str(i))

                    ' sCamInfo is one local structure that each iteration overwrites; the values
                    ' are checked for conversion but not stored anywhere.
                    With sCamInfo
                        .IsAssign = True

                        ' The outer With block is on sIni, but the inner With is on sCamInfo, so
                        ' sIni must be named explicitly.
                        vRet = sIni.EntryGet(sSec, "RemoteHost")
                        If vRet Is Nothing Then
                            sCamInfo.RemoteHost = "192.168.0.30"
                        Else
                            sCamInfo.RemoteHost = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "RemotePort")
                        If vRet Is Nothing Then
                            sCamInfo.Port = 80
                        Else
                            sCamInfo.Port = vRet
                        End If

                        ' Keys s1 and s2 fill UserName and Password, and both default to "admin".
                        vRet = sIni.EntryGet(sSec, "s1")
                        If vRet Is Nothing Then
                            sCamInfo.UserName = "admin"
                        Else
                            sCamInfo.UserName = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "s2")
                        If vRet Is Nothing Then
                            sCamInfo.Password = "admin"
                        Else
                            sCamInfo.Password = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "Name")
                        If vRet Is Nothing Then
                            sCamInfo.Name = ""
                        Else
                            sCamInfo.Name = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "Location")
                        If vRet Is Nothing Then
                            sCamInfo.Location = ""
                        Else
                            sCamInfo.Location = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "MacAddress")
                        If vRet Is Nothing Then
                            sCamInfo.MacAddress = ""
                        Else
                            sCamInfo.MacAddress = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "Sensitivity")
                        If vRet Is Nothing Then
                            ' A missing Sensitivity defaults to 10. A non-numeric one ends the
                            ' test with code 1.
                            sCamInfo.Sensitivity = 10
                        Else
                            sCamInfo.Sensitivity = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "Alarm")
                        If vRet Is Nothing Then
                            sCamInfo.Alarm = False
                        Else
                            sCamInfo.Alarm = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "AlarmType")
                        If vRet Is Nothing Then
                            sCamInfo.AlarmType = 0
                        Else
                            sCamInfo.AlarmType = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "SendMail")
                        If vRet Is Nothing Then
                            sCamInfo.SendMail = False
                        Else
                            sCamInfo.SendMail = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "TriggerOut")
                        If vRet Is Nothing Then
                            sCamInfo.TriggerOut = False
                        Else
                            sCamInfo.TriggerOut = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "MusicFile")
                        If vRet Is Nothing Then
                            sCamInfo.MusicFile = ""
                        Else
                            sCamInfo.MusicFile = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "MotionRecording")
                        If vRet Is Nothing Then
                            sCamInfo.MotionRecording = False
                        Else
                            sCamInfo.MotionRecording = vRet
                        End If

                        vRet = sIni.EntryGet(sSec, "EnableRecycle")
                        If vRet Is Nothing Then
                            sCamInfo.EnableRecycle = False
                        Else
                            sCamInfo.EnableRecycle = vRet
                        End If

                        'Get Advanced Schedule Daily Timer Information
                        vRet = sIni.EntryGet(sSec, "TotalDatesSch")
                        ' TotalDatesSch sets how many DatesSchStartN/DatesSchStopN pairs are read,
                        ' numbered from 0.
                        If vRet Is Nothing Then
                            iDatesSch = 0
                        Else
                            iDatesSch = vRet
                        End If
                        ' Each start and stop value is converted to a Date into the same variable,
                        ' which the next read then overwrites, so the loop only checks that every
                        ' entry converts. An absent entry is replaced by Now().
                        For ii = 0 To iDatesSch - 1
                            vRet = sIni.EntryGet(sSec, "DatesSchStart" + Trim$(CType(ii, String)))
                            If vRet Is Nothing Then
                                LastSendMailTime = Now()
                            Else
                                LastSendMailTime = vRet
                            End If

                            vRet = sIni.EntryGet(sSec, "DatesSchStop" + Trim$(CType(ii, String)))
                            If vRet Is Nothing Then
                                LastSendMailTime = Now()
                            Else
                                LastSendMailTime = vRet
                            End If
                        Next

                        'Get Advanced Schedule Weekly Timer information
                        For ii = 0 To 7 * 24 * 2 - 1
                            ' The loop reads 7*24*2 = 336 keys, DaysEnable0 through DaysEnable335.
                            ' Each present value must convert to Boolean; CType(ii, String) has no
                            ' leading space, so Trim$ changes nothing here.
                            vRet = sIni.EntryGet(sSec, "DaysEnable" & Trim$(CType(ii, String)))
                            If vRet Is Nothing Then
                                bValue = False
                            Else
                                bValue = vRet
                            End If
                        Next

                        ' The runtime flags are cleared and Index is set to the camera's position
                        ' in the file.
                        .IsMotionRecord = False
                        .IsRecord = False
                        .IsScheduleRecord = False
                        .IsSendMail = False
                        .LastSendMailTime = Now()
                        .IsListen = False
                        .IsTalk = False
                        .Index = i
                    End With
                Next
            End With
        End If

        sIni = Nothing
        ' Reaching this line means every entry converted without error.
        TestCameraProfile = -1
        Exit Function
' Any conversion error in the profile lands here. Only the local copy sSysInfo is reset: the
' profile path becomes Camera.ini beside the executable and the camera count 0.
errHandle:
        sIni = Nothing

        sSysInfo.Profile = My.Application.Info.DirectoryPath & "\Camera.ini"
        sSysInfo.CamCount = 0
        ' Code 1 separates a conversion failure from the title results (2 and 3) and from success
        ' (-1).
        TestCameraProfile = 1
        'Error profile
    End Function

#End Region

#End Region

End Class
End Namespace
