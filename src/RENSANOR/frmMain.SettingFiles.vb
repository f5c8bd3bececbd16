' Saves general application settings to a text file beside the executable, and loads per-camera
' settings from the profile named in SysInfo.Profile into the form's shared camera arrays and
' trigger timers. WriteMainSettingFile builds one [General] section by appending key/value text
' from PasteString and writes it in a single call. ReadCameraSettingFile reads the whole profile
' once, then pulls each value out with PetchString by section and key, using a fixed default
' whenever a value comes back empty. The reader fills CamInfo, Cam, m_iTotalDatesSch,
' m_dStartDate, m_dStopDate, m_bDaysSch and m_iCamNo, so those arrays must already be large enough
' for the camera count in the file. Both functions use On Error handlers and report failure
' through an integer return code.
Option Strict Off
Option Explicit On

Namespace RENSANOR
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Builds the whole file content in memory first and only touches the disk at the end, so a
    ''' failure while gathering values leaves the existing file unchanged.
    ''' </summary>
    Private Function WriteMainSettingFile() As Integer
        ' Any runtime error in the method, whether from reading a SysInfo member or from the write
        ' itself, jumps to err and yields 0.
        On Error GoTo err

        Dim setting As String
        Dim lResult As Integer
        ' The normal path returns -1 and the error handler returns 0, so a failed write can be
        ' told apart from a successful one.
        lResult = -1

        setting = "[General]" & vbCrLf

        ' Each PasteString call returns a fragment that is appended to setting, so keys appear in
        ' the file in exactly this order; the third argument (0, 1 or 2) is passed through per key
        ' as given.
        setting = setting & PasteString("ID", 1, "Asa")
        setting = setting & PasteString("Version", 1, My.Application.Info.Version.ToString)
        setting = setting & PasteString("Profile", 1, SysInfo.Profile)
        setting = setting & PasteString("RecordPath", 1, SysInfo.RecordPath)
        setting = setting & PasteString("FileSize", 0, SysInfo.FileSize.ToString)
        setting = setting & PasteString("RecycleSize", 0, SysInfo.RecycleSize.ToString)

        setting = setting & PasteString("ProxyServerHost", 1, SysInfo.ProxyServerHost)
        setting = setting & PasteString("ProxyServerPort", 0, SysInfo.ProxyServerPort.ToString)
        setting = setting & PasteString("BypassLocalIP", 2, SysInfo.BypassLocalIP.ToString)
        setting = setting & PasteString("Data1", 1, SysInfo.AdminID)
        setting = setting & PasteString("Data2", 1, SysInfo.AdminPWD)
        setting = setting & PasteString("ScanDelay", 0, SysInfo.ScanDelay.ToString)
        setting = setting & PasteString("MailFrom", 1, SysInfo.MailFrom)
        setting = setting & PasteString("MailTo", 1, SysInfo.MailTo)
        setting = setting & PasteString("MailHost", 1, SysInfo.MailHost)
        setting = setting & PasteString("MailID", 1, SysInfo.MailID)
        setting = setting & PasteString("MailPWD", 1, SysInfo.MailPWD)
        setting = setting & PasteString("MailSubject", 1, SysInfo.MailSubject)
        setting = setting & PasteString("MailInterval", 0, SysInfo.MailInterval.ToString)

        ' WriteAllText with append set to False replaces any existing ULView.ulv in the
        ' application folder rather than adding to it; the path is joined with a literal
        ' backslash.
        My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\ULView.ulv", setting, False)

        Return lResult

err:
        Return 0
    End Function

    ''' <summary>
    ''' Fills every camera slot from 0 to CamCount - 1 in one pass; if an error stops the loop
    ''' partway, cameras already read keep their new values while later ones keep whatever they held
    ''' before.
    ''' </summary>
    Private Function ReadCameraSettingFile() As Integer

        ' Besides I/O errors, a value that cannot be converted to its target type (for example,
        ' non-boolean text for a Boolean field under Option Strict Off) raises an error here and
        ' the function returns 0.
        On Error GoTo err
        Dim lItem As Integer
        Dim lItem2 As Integer
        Dim lResult As Integer
        Dim strFile As String = ""
        Dim strSection As String
        Dim strValue As String = ""
        Dim lTemp As Integer

        strSection = ""
        strValue = ""
        lItem = 0
        lItem2 = 0
        lResult = -1

        ' Read Common Setting

        If My.Computer.FileSystem.FileExists(SysInfo.Profile) Then
            ' The profile is read once into strFile and every later lookup parses this string, so
            ' edits to the file during the loop are not seen.
            strFile = My.Computer.FileSystem.ReadAllText(SysInfo.Profile)

            ' Read Common Setting
            strValue = PetchString(strFile, "General", "ID", 1)
            ' An empty or missing ID returns 2. An ID other than "Camera Setting" is shown to the
            ' user and returns 2.
            If strValue <> "" Then
                ' Only the trimmed ID text is compared, so surrounding spaces are accepted but any
                ' other spelling fails.
                If Trim(strValue) <> "Camera Setting" Then
                    MsgBox(Trim(strValue))
                    ' Return codes: 1 means the profile file does not exist, 2 means the ID does
                    ' not match or is missing, -1 means the read finished, and 0 means a
                    ' runtime error.
                    Return 2
                End If
            Else
                Return 2
            End If

            ' Read Total camera set in the file
            strValue = PetchString(strFile, "General", "TotalCamera", 0)
            If strValue <> "" Then
                ' Val reads the leading number and ignores trailing text: "4 cams" gives 4. A
                ' count of 0 makes the loop below run no times, leaving every camera array
                ' untouched.
                SysInfo.CamCount = Val(Trim(strValue))
            Else
                SysInfo.CamCount = 0
            End If

            '------------------Read Camera Info--------------------
            '' get how many camera configate in the file, beware you put the
            '' wrong file, the prog might crash.


            For lItem = 0 To SysInfo.CamCount - 1


                ' Str on a non-negative number adds a leading space (" 2"), which Trim removes,
                ' giving section names such as "Camera2".
                strSection = "Camera" & Trim(Str(lItem))

                ' Read assign camera 
                CamInfo(lItem).IsAssign = True

                ' Read Remote host
                strValue = PetchString(strFile, strSection, "RemoteHost", 1)
                ' For each key, an empty result falls back to a fixed default: a fixed host
                ' address, port 80, user "admin", and empty or False for most others.
                If strValue <> "" Then
                    CamInfo(lItem).RemoteHost = Trim(strValue)
                Else
                    CamInfo(lItem).RemoteHost = "192.168.0.30"
                End If


                ' Read Remote port
                strValue = PetchString(strFile, strSection, "RemotePort", 0)
                If strValue <> "" Then
                    ' Val takes only the leading digits, so "8080x" becomes port 8080 and
                    ' non-numeric text becomes 0 rather than the default 80.
                    CamInfo(lItem).Port = Val(Trim(strValue))
                Else
                    CamInfo(lItem).Port = 80
                End If

                ' Read user name
                strValue = PetchString(strFile, strSection, "s1", 1)
                If strValue <> "" Then
                    CamInfo(lItem).UserName = Trim(strValue)
                Else
                    CamInfo(lItem).UserName = "admin"
                End If

                ' Read user password
                strValue = PetchString(strFile, strSection, "s2", 1)
                If strValue <> "" Then
                    CamInfo(lItem).Password = Trim(strValue)
                Else
                    CamInfo(lItem).Password = ""
                End If

                ' Read name
                strValue = PetchString(strFile, strSection, "Name", 1)
                If strValue <> "" Then
                    CamInfo(lItem).Name = Trim(strValue)
                Else
                    CamInfo(lItem).Name = ""
                End If

                ' Read location
                strValue = PetchString(strFile, strSection, "Location", 1)
                If strValue <> "" Then
                    CamInfo(lItem).Location = Trim(strValue)
                Else
                    CamInfo(lItem).Location = ""
                End If

                ' Read MAC address
                strValue = PetchString(strFile, strSection, "MacAddress", 1)
                If strValue <> "" Then
                    CamInfo(lItem).MacAddress = Trim(strValue)
                Else
                    CamInfo(lItem).MacAddress = ""
                End If

                ' Read Alarm
                strValue = PetchString(strFile, strSection, "Alarm", 2)
                ' The trimmed string is converted to Boolean implicitly, so "True" and "False"
                ' work but other text raises an error that ends the read with 0.
                If strValue <> "" Then
                    CamInfo(lItem).Alarm = Trim(strValue)
                Else
                    CamInfo(lItem).Alarm = False
                End If

                ' Read Alarm Type

                strValue = PetchString(strFile, strSection, "AlarmType", 0)
                If strValue <> "" Then
                    CamInfo(lItem).AlarmType = Val(Trim(strValue))
                Else
                    CamInfo(lItem).AlarmType = 0
                End If

                ' Read Music file
                strValue = PetchString(strFile, strSection, "MusicFile", 1)
                If strValue <> "" Then
                    CamInfo(lItem).MusicFile = Trim(strValue)
                Else
                    CamInfo(lItem).MusicFile = ""
                End If

                ' Read Send Mail
                strValue = PetchString(strFile, strSection, "SendMail", 2)
                If strValue <> "" Then
                    CamInfo(lItem).SendMail = Trim(strValue)
                Else
                    CamInfo(lItem).SendMail = False
                End If

                ' Read trigger out
                strValue = PetchString(strFile, strSection, "TriggerOut", 2)
                If strValue <> "" Then
                    CamInfo(lItem).TriggerOut = Trim(strValue)
                Else
                    CamInfo(lItem).TriggerOut = False
                End If

                ' Read trigger interval
                strValue = PetchString(strFile, strSection, "TriggerOutInterval", 0)
                If strValue <> "" Then
                    ' The stored text is converted implicitly to the field's type; the default of
                    ' 19 applies only when the key is empty.
                    CamInfo(lItem).TriggerOutInterval = Trim(strValue)
                Else
                    CamInfo(lItem).TriggerOutInterval = 19
                End If
                ' The stored value is offset by one and scaled to milliseconds for a timer: the
                ' default 19 gives (19 + 1) * 1000 = 20000 ms.
                lTemp = (CamInfo(lItem).TriggerOutInterval + 1) * 1000

                ' Only camera indexes 0 to 15 have a trigger timer; for any higher index no Case
                ' matches and no timer interval is changed.
                Select Case lItem
                    Case 0 : Me.tmrTrigOut0.Interval = lTemp
                    Case 1 : Me.tmrTrigOut1.Interval = lTemp
                    Case 2 : Me.tmrTrigOut2.Interval = lTemp
                    Case 3 : Me.tmrTrigOut3.Interval = lTemp
                    Case 4 : Me.tmrTrigOut4.Interval = lTemp
                    Case 5 : Me.tmrTrigOut5.Interval = lTemp
                    Case 6 : Me.tmrTrigOut6.Interval = lTemp
                    Case 7 : Me.tmrTrigOut7.Interval = lTemp
                    Case 8 : Me.tmrTrigOut8.Interval = lTemp
                    Case 9 : Me.tmrTrigOut9.Interval = lTemp
                    Case 10 : Me.tmrTrigOut10.Interval = lTemp
                    Case 11 : Me.tmrTrigOut11.Interval = lTemp
                    Case 12 : Me.tmrTrigOut12.Interval = lTemp
                    Case 13 : Me.tmrTrigOut13.Interval = lTemp
                    Case 14 : Me.tmrTrigOut14.Interval = lTemp
                    Case 15 : Me.tmrTrigOut15.Interval = lTemp
                End Select

                ' Read motion Recording
                strValue = PetchString(strFile, strSection, "MotionRecording", 2)
                If strValue <> "" Then
                    CamInfo(lItem).MotionRecording = Trim(strValue)
                Else
                    CamInfo(lItem).MotionRecording = False
                End If

                ' Read motion trigger out
                strValue = PetchString(strFile, strSection, "MotionTriggerOut", 2)
                If strValue <> "" Then
                    CamInfo(lItem).MotionTriggerOut = Trim(strValue)
                Else
                    CamInfo(lItem).MotionTriggerOut = False
                End If

                ' Read enable recycle
                strValue = PetchString(strFile, strSection, "EnableRecycle", 2)
                If strValue <> "" Then
                    CamInfo(lItem).EnableRecycle = Trim(strValue)
                Else
                    CamInfo(lItem).EnableRecycle = False
                End If

                ' Read MPEG4
                strValue = PetchString(strFile, strSection, "SupportMPEG4", 2)
                If strValue <> "" Then
                    CamInfo(lItem).SupportMPEG4 = Trim(strValue)
                Else
                    CamInfo(lItem).SupportMPEG4 = False
                End If

                ' Read MJPEG
                strValue = PetchString(strFile, strSection, "SupportMJPEG", 2)
                If strValue <> "" Then
                    CamInfo(lItem).SupportMJPEG = Trim(strValue)
                Else
                    CamInfo(lItem).SupportMJPEG = False
                End If

                ' Read Listen
                strValue = PetchString(strFile, strSection, "SupportListen", 2)
                If strValue <> "" Then
                    CamInfo(lItem).SupportListen = Trim(strValue)
                Else
                    CamInfo(lItem).SupportListen = False
                End If

                ' Read Talk
                strValue = PetchString(strFile, strSection, "SupportTalk", 2)
                If strValue <> "" Then
                    CamInfo(lItem).SupportTalk = Trim(strValue)
                Else
                    CamInfo(lItem).SupportTalk = False
                End If

                ' Read PT
                strValue = PetchString(strFile, strSection, "SupportPT", 2)
                If strValue <> "" Then
                    CamInfo(lItem).SupportPT = Trim(strValue)
                Else
                    CamInfo(lItem).SupportPT = False
                End If

                ' Read Motion
                strValue = PetchString(strFile, strSection, "SupportMotion", 2)
                If strValue <> "" Then
                    CamInfo(lItem).SupportMotion = Trim(strValue)
                Else
                    CamInfo(lItem).SupportMotion = False
                End If

                ' Read TriggerOut
                strValue = PetchString(strFile, strSection, "SupportTriggerOut", 2)
                If strValue <> "" Then
                    CamInfo(lItem).SupportTriggerOut = Trim(strValue)
                Else
                    CamInfo(lItem).SupportTriggerOut = False
                End If

                ' Read TriggerIn
                strValue = PetchString(strFile, strSection, "SupportTriggerIn", 2)
                If strValue <> "" Then
                    CamInfo(lItem).SupportTriggerIn = Trim(strValue)
                Else
                    CamInfo(lItem).SupportTriggerIn = False
                End If

                ' Read audio
                strValue = PetchString(strFile, strSection, "Audio", 2)
                If strValue <> "" Then
                    ' Whether audio is kept depends on Cam(0).AudioDevice for every camera, not on
                    ' the camera being read; when it is not True the value is forced to 0. The
                    ' result is copied into Cam(lItem) so both arrays agree.
                    If Cam(0).AudioDevice = True Then
                        CamInfo(lItem).Audio = Trim(strValue)
                    Else
                        CamInfo(lItem).Audio = 0
                    End If
                    Cam(lItem).Audio = CamInfo(lItem).Audio
                Else
                    CamInfo(lItem).Audio = 0
                    Cam(lItem).Audio = 0
                End If

                '----------------Date Setting--------------------

                ' Read total scheduling record day
                strValue = PetchString(strFile, strSection, "TotalDatesSch", 0)
                If strValue <> "" Then
                    ' This count bounds the date loop below; each camera's dates start at index 5
                    ' * camera in the shared date arrays.
                    m_iTotalDatesSch(lItem) = Val(Trim(strValue))
                Else
                    m_iTotalDatesSch(lItem) = 0
                End If

                ' Keys are numbered from 0, e.g. DatesSchStart0 and DatesSchStop0; camera 2, entry
                ' 1 lands at index 1 + 5 * 2 = 11.
                For lItem2 = 0 To m_iTotalDatesSch(lItem) - 1

                    ' Read start date
                    strValue = PetchString(strFile, strSection, "DatesSchStart" & Trim(lItem2.ToString), 1)
                    If strValue <> "" Then
                        ' The trimmed text is converted to a Date implicitly; a missing value
                        ' becomes the current time, making start and stop read at almost the same
                        ' moment.
                        m_dStartDate(lItem2 + 5 * lItem) = Trim(strValue)
                    Else
                        m_dStartDate(lItem2 + 5 * lItem) = Now
                    End If

                    'Read stop date
                    strValue = PetchString(strFile, strSection, "DatesSchStop" & Trim(lItem2.ToString), 1)
                    If strValue <> "" Then
                        m_dStopDate(lItem2 + 5 * lItem) = Trim(strValue)
                    Else
                        m_dStopDate(lItem2 + 5 * lItem) = Now
                    End If

                Next

                '-------------------Days Setting------------------------

                For lItem2 = 0 To 48 * 7 - 1
                    ' Read enable 
                    strValue = PetchString(strFile, strSection, "DaysEnable" & Trim(lItem2.ToString), 2)
                    If strValue <> "" Then
                        ' All cameras share one flat array of 48 * 7 = 336 entries per camera:
                        ' camera 1, key DaysEnable5 lands at 5 + 336 = 341. A missing entry is
                        ' stored as 0 (False).
                        m_bDaysSch(lItem2 + 48 * lItem * 7) = Trim(strValue)
                    Else
                        m_bDaysSch(lItem2 + 48 * lItem * 7) = 0
                    End If
                Next

                ' Initialize all the cam is not record and method of recording start on command
                CamInfo(lItem).IsMotionRecord = False
                ' These runtime state flags are reset on every load regardless of the file, so no
                ' camera starts out recording, mailing, listening or talking.
                CamInfo(lItem).IsRecord = False
                CamInfo(lItem).IsScheduleRecord = False
                CamInfo(lItem).IsSendMail = False
                CamInfo(lItem).LastSendMailTime = Now
                CamInfo(lItem).IsListen = False
                CamInfo(lItem).IsTalk = False

                ' initialize coll setting
                m_iCamNo(lItem) = lItem
                ' Each camera's position in the arrays is recorded both in m_iCamNo and in
                ' CamInfo.Index, so both start out as the identity mapping.
                CamInfo(lItem).Index = lItem

            Next
        Else
            ' Returned before any camera field is changed, so existing settings stay as they were.
            Return 1
        End If

        ' Reached only after every listed camera has been read; lResult is still -1 from
        ' initialisation.
        Return lResult
err:
        ' The error handler gives no detail about the failing key, and cameras processed before
        ' the error keep their partly loaded values.
        Return 0
    End Function

End Class
End Namespace
