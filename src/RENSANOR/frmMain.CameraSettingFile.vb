Option Strict Off
Option Explicit On

Imports System.Drawing.Text
Imports System.IO

Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '=================================================================
    '   Testing Camera setting file integrity
    '   Purpose:    Testing Camera setting file is corrupt or not
    '   Output:     Missing file -> 1, wrong ID -> 2, error -> 0, OK -> -1
    '=================================================================
    Private Function TestCameraSettingFile(ByVal sFile As String) As Integer
        ' Any runtime error below jumps to ErrHandler and returns 0. Under Option Strict Off, flag
        ' and date text are converted implicitly, so text that cannot become a Boolean or a Date
        ' raises such an error. Cameras loaded before the error keep their new values, and
        ' SysInfo.CamCount is already set.
        On Error GoTo ErrHandler
        Dim Result As String = ""
        Dim tmpStr As String
        Dim str As String = ""
        Dim i As Integer
        Dim j As Integer


        tmpStr = ""
        i = 0
        j = 0
        TestCameraSettingFile = -1

        ' The whole file is read into one string, and every key is looked up in it with
        ' PetchString by section and key name. Calls here pass 0 where the value then goes through
        ' Val, 1 for text and 2 for flags.
        If My.Computer.FileSystem.FileExists(sFile) = True Then
            Result = My.Computer.FileSystem.ReadAllText(sFile)
            str = PetchString(Result, "General", "ID", 1)
            If str <> "" Then
                ' The ID is compared after trimming, so surrounding spaces are accepted. Any other
                ' text, or no ID at all, returns 2 before any camera data is touched.
                If Trim$(str) <> "Camera Setting" Then
                    TestCameraSettingFile = 2
                    Exit Function
                End If
            Else
                TestCameraSettingFile = 2
                Exit Function
            End If

            '****** Total Camera ********
            str = PetchString(Result, "General", "TotalCamera", 0)
            If str <> "" Then
                ' Val reads only a leading number and gives 0 for text that does not start with
                ' one, so a bad count loads no cameras. CamCount drives the loop below and the
                ' section loop in WriteCameraSettingFile.
                SysInfo.CamCount = Val(Trim$(str))
            Else
                SysInfo.CamCount = 0
            End If

            'Camera section
            For i = 0 To SysInfo.CamCount - 1
                ' Sections are named Camera0, Camera1 and so on by position, and position i is
                ' loaded straight into CamInfo(i). Str$ puts a leading space before non-negative
                ' numbers, which Trim$ removes.
                tmpStr = "Camera" & Trim$(Str$(i))
                ' Every position below CamCount is marked assigned whether or not its section
                ' exists. Keys that are missing take the defaults in the Else branches.
                CamInfo(i).IsAssign = True
                'Remote host
                str = PetchString(Result, tmpStr, "RemoteHost", 1)
                If str <> "" Then
                    CamInfo(i).RemoteHost = Trim$(str)
                Else
                    ' With no host key, a fixed default address is used. Port, user name and
                    ' password below also fall back to fixed values.
                    CamInfo(i).RemoteHost = "192.168.0.30"
                End If
                'Port number
                str = PetchString(Result, tmpStr, "RemotePort", 0)
                If str <> "" Then
                    CamInfo(i).Port = Val(Trim$(str))
                Else
                    CamInfo(i).Port = 80
                End If

                'User name
                str = PetchString(Result, tmpStr, "s1", 1)
                ' The user name is stored under key s1 and the password under s2, the same keys
                ' WriteCameraSettingFile writes.
                If str <> "" Then
                    CamInfo(i).UserName = Trim$(str)
                Else
                    CamInfo(i).UserName = "admin"
                End If
                'Password
                str = PetchString(Result, tmpStr, "s2", 1)
                If str <> "" Then
                    CamInfo(i).Password = Trim$(str)
                Else
                    CamInfo(i).Password = "admin"
                End If

                'Camera name
                str = PetchString(Result, tmpStr, "Name", 1)
                If str <> "" Then
                    CamInfo(i).Name = Trim$(str)
                Else
                    CamInfo(i).Name = ""
                End If
                'Location 
                str = PetchString(Result, tmpStr, "Location", 1)
                If str <> "" Then
                    CamInfo(i).Location = Trim$(str)
                Else
                    CamInfo(i).Location = ""
                End If
                'MacAddress 
                str = PetchString(Result, tmpStr, "MacAddress", 1)
                If str <> "" Then
                    CamInfo(i).MacAddress = Trim$(str)
                Else
                    CamInfo(i).MacAddress = ""
                End If

                'Alarm 
                str = PetchString(Result, tmpStr, "Alarm", 2)
                If str <> "" Then
                    ' The trimmed text is converted to Boolean, so "True" and "False" load as
                    ' flags, and numeric text loads as nonzero or zero. Any other text raises an
                    ' error and ends the load through ErrHandler.
                    CamInfo(i).Alarm = Trim$(str)
                Else
                    CamInfo(i).Alarm = False
                End If

                'AlarmType 
                str = PetchString(Result, tmpStr, "AlarmType", 0)
                If str <> "" Then
                    CamInfo(i).AlarmType = Val(Trim$(str))
                Else
                    CamInfo(i).AlarmType = 0
                End If

                'Music File
                str = PetchString(Result, tmpStr, "MusicFile", 1)
                If str <> "" Then
                    CamInfo(i).MusicFile = Trim$(str)
                Else
                    CamInfo(i).MusicFile = ""
                End If

                'SendMail 
                str = PetchString(Result, tmpStr, "SendMail", 2)
                If str <> "" Then
                    CamInfo(i).SendMail = Trim$(str)
                Else
                    CamInfo(i).SendMail = False
                End If

                'TriggerOut 
                str = PetchString(Result, tmpStr, "TriggerOut", 2)
                If str <> "" Then
                    CamInfo(i).TriggerOut = Trim$(str)
                Else
                    CamInfo(i).TriggerOut = False
                End If

                'MotionRecording 
                str = PetchString(Result, tmpStr, "MotionRecording", 2)
                If str <> "" Then
                    CamInfo(i).MotionRecording = Trim$(str)
                Else
                    CamInfo(i).MotionRecording = False
                End If

                'EnableRecycle 
                str = PetchString(Result, tmpStr, "EnableRecycle", 2)
                If str <> "" Then
                    CamInfo(i).EnableRecycle = Trim$(str)
                Else
                    CamInfo(i).EnableRecycle = False
                End If

                'support MPEG4
                str = PetchString(Result, tmpStr, "SupportMPEG4", 2)
                If str <> "" Then
                    CamInfo(i).SupportMPEG4 = Trim$(str)
                Else
                    CamInfo(i).SupportMPEG4 = False
                End If

                'Support MJPEG 
                str = PetchString(Result, tmpStr, "SupportMJPEG", 2)
                If str <> "" Then
                    CamInfo(i).SupportMJPEG = Trim$(str)
                Else
                    CamInfo(i).SupportMJPEG = False
                End If

                'support Listen
                str = PetchString(Result, tmpStr, "SupportListen", 2)
                If str <> "" Then
                    CamInfo(i).SupportListen = Trim$(str)
                Else
                    CamInfo(i).SupportListen = False
                End If

                'Support talk
                str = PetchString(Result, tmpStr, "SupportTalk", 2)
                If str <> "" Then
                    CamInfo(i).SupportTalk = Trim$(str)
                Else
                    CamInfo(i).SupportTalk = False
                End If

                'Support PT
                str = PetchString(Result, tmpStr, "SupportPT", 2)
                If str <> "" Then
                    CamInfo(i).SupportPT = Trim$(str)
                Else
                    CamInfo(i).SupportPT = False
                End If

                ' Suppport Motion Detect
                str = PetchString(Result, tmpStr, "SupportMotion", 2)
                If str <> "" Then
                    CamInfo(i).SupportMotion = Trim$(str)
                Else
                    CamInfo(i).SupportMotion = False
                End If

                str = PetchString(Result, tmpStr, "TotalDatesSch", 0)
                If str <> "" Then
                    ' Each camera owns five consecutive entries in m_dStartDate and m_dStopDate,
                    ' starting at 5 * i. The loop below relies on this count staying between 0 and
                    ' 5.
                    m_iTotalDatesSch(i) = CInt(Val(Trim$(str)))
                Else
                    m_iTotalDatesSch(i) = 0
                End If

                For j = 0 To m_iTotalDatesSch(i) - 1
                    'Start Dates
                    str = PetchString(Result, tmpStr, "DatesSchStart" & Trim$(j.ToString), 1)
                    If str <> "" Then
                        ' Example: camera 2, entry 3 lands at index 3 + 5 * 2 = 13. A missing date
                        ' becomes the current time.
                        m_dStartDate((j + 5 * i)) = Trim$(str)
                    Else
                        m_dStartDate((j + 5 * i)) = Now
                    End If

                    'Stop Dates
                    str = PetchString(Result, tmpStr, "DatesSchStop" & Trim$(j.ToString), 1)
                    If str <> "" Then
                        m_dStopDate((j + 5 * i)) = Trim$(str)
                    Else
                        m_dStopDate((j + 5 * i)) = Now
                    End If
                Next

                'Days Enables
                For j = 0 To 335
                    ' Each camera owns 336 consecutive flags (48 * 7) in m_bDaysSch, starting at
                    ' 336 * i. Example: camera 1, flag 10 lands at 10 + 48 * 1 * 7 = 346. All 336
                    ' keys are read on every load, and a missing key gives False.
                    str = PetchString(Result, tmpStr, "DaysEnable" & Trim$(j.ToString), 2)
                    If str <> "" Then
                        m_bDaysSch((j + 48 * i * 7)) = Trim$(str)
                    Else
                        m_bDaysSch((j + 48 * i * 7)) = False
                    End If
                Next

                'System flags
                CamInfo(i).IsMotionRecord = False
                ' Runtime state is not read from the file. The recording, mail, listen and talk
                ' flags start off, and the last mail time starts at now.
                CamInfo(i).IsRecord = False
                CamInfo(i).IsScheduleRecord = False
                CamInfo(i).IsSendMail = False
                CamInfo(i).LastSendMailTime = Now
                CamInfo(i).IsListen = False
                CamInfo(i).IsTalk = False

                ' After a load, display slot i shows camera i and CamInfo(i).Index points back to
                ' that slot. Slots at or above CamCount are not set here.
                m_iCamNo(i) = i
                CamInfo(i).Index = i
            Next

        Else
            TestCameraSettingFile = 1
            Exit Function
        End If

        TestCameraSettingFile = -1
        Exit Function

ErrHandler:
        TestCameraSettingFile = 0

        Exit Function
    End Function

    ''' <summary>
    ''' Builds the whole file in memory in the section and key layout that TestCameraSettingFile
    ''' reads, then writes it in one call. It returns -1 on success and 0 if any step throws.
    ''' </summary>
    Private Function WriteCameraSettingFile() As Integer
        On Error GoTo ErrHandler

        Dim str As String = ""
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim iCamNo As Integer = 0

        'Return
        WriteCameraSettingFile = -1

        ' General Section
        str = "[General]" & vbCrLf
        ' This ID text must match what TestCameraSettingFile checks, or the saved file is rejected
        ' with 2 on the next load.
        str &= PasteString("ID", 1, "Camera Setting")
        str &= PasteString("Version", 1, My.Application.Info.Version.ToString)
        str &= PasteString("TotalCamera", 0, SysInfo.CamCount)

        ' Write Camera infor 
        For i = 0 To SysInfo.CamCount - 1
            ' Section i is written from the camera shown in display slot i, so saved sections
            ' follow the display order. On the next load, section i goes to CamInfo(i), which
            ' renumbers the cameras to match their slots. Example: slots [3,7] save camera 3 as
            ' Camera0 and camera 7 as Camera1.
            iCamNo = m_iCamNo(i)
            str &= "[Camera" & Trim$(Str$(i)) & "]" & vbCrLf
            'Host name and port
            str &= PasteString("RemoteHost", 1, CamInfo(iCamNo).RemoteHost)
            str &= PasteString("RemotePort", 0, CamInfo(iCamNo).Port)

            'Camera name
            str &= PasteString("Name", 1, CamInfo(iCamNo).Name)
            str &= PasteString("Location", 1, CamInfo(iCamNo).Location)
            str &= PasteString("MacAddress", 1, CamInfo(iCamNo).MacAddress)
            str &= PasteString("Alarm", 2, CamInfo(iCamNo).Alarm)
            str &= PasteString("AlarmType", 0, CamInfo(iCamNo).AlarmType)
            str &= PasteString("SendMail", 2, CamInfo(iCamNo).SendMail)
            str &= PasteString("TriggerOut", 2, CamInfo(iCamNo).TriggerOut)
            str &= PasteString("TriggerOutInterval", 0, CamInfo(iCamNo).TriggerOutInterval)
            str &= PasteString("MusicFile", 1, CamInfo(iCamNo).MusicFile)
            str &= PasteString("MotionRecording", 2, CamInfo(iCamNo).MotionRecording)
            str &= PasteString("MotionTriggerOut", 2, CamInfo(iCamNo).MotionTriggerOut)
            str &= PasteString("EnableRecycle", 2, CamInfo(iCamNo).EnableRecycle)
            str &= PasteString("Audio", 2, CamInfo(iCamNo).Audio)

            'save date sch
            str &= PasteString("TotalDatesSch", 0, m_iTotalDatesSch(iCamNo))
            ' The date entries use the same five-per-camera indexing as the loader. Each date is
            ' saved with ToString in the current culture's text form and is converted back
            ' implicitly on load.
            For j = 0 To m_iTotalDatesSch(iCamNo) - 1
                'Start Dates
                str &= PasteString("DatesSchStart" & Trim$(j), 1, m_dStartDate((j + 5 * m_iCamNo(i))).ToString)
                'Stop Dates
                str &= PasteString("DatesSchStop" & Trim$(j), 1, m_dStopDate((j + 5 * m_iCamNo(i))).ToString)
            Next
            'Days Enables
            For j = 0 To 335
                ' This is the same block of 336 flags per camera as on load, starting at 336 times
                ' the camera number.
                str &= PasteString("DaysEnable" & Trim$(j), 2, m_bDaysSch((j + 48 * m_iCamNo(i) * 7)))
            Next

            ' s1 and s2 hold the user name and password under the keys the loader looks up.
            str &= PasteString("s1", 1, CamInfo(iCamNo).UserName)
            str &= PasteString("s2", 1, CamInfo(iCamNo).Password)
            str &= PasteString("SupportMPEG4", 2, CamInfo(iCamNo).SupportMPEG4)
            str &= PasteString("SupportMJPEG", 2, CamInfo(iCamNo).SupportMJPEG)
            str &= PasteString("SupportListen", 2, CamInfo(iCamNo).SupportListen)
            str &= PasteString("SupportTalk", 2, CamInfo(iCamNo).SupportTalk)
            str &= PasteString("SupportPT", 2, CamInfo(iCamNo).SupportPT)
            str &= PasteString("SupportMotion", 2, CamInfo(iCamNo).SupportMotion)
            str &= PasteString("SupportTriggerOut", 2, CamInfo(iCamNo).SupportTriggerOut)
            str &= PasteString("SupportTriggerIn", 2, CamInfo(iCamNo).SupportTriggerIn)

        Next

        'Write to file
        If SysInfo.Profile = "" Then
            ' An empty profile path defaults to Camera.ini in the application folder. The path is
            ' kept in SysInfo, so later saves use it and the camera list page shows it.
            SysInfo.Profile = My.Application.Info.DirectoryPath & "\Camera.ini"
        End If
        ' Append is False, so the file is replaced rather than extended.
        My.Computer.FileSystem.WriteAllText(SysInfo.Profile, str, False)

        'Return
        WriteCameraSettingFile = -1
        Exit Function

ErrHandler:
        ' Any failure, including the write itself, returns 0, and the file on disk may then be
        ' unchanged.
        WriteCameraSettingFile = 0
    End Function
End Class
End Namespace
