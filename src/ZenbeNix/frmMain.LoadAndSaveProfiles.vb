' Loads, saves and applies camera profiles kept as INI files, and handles several controls on the
' settings page of the main form. ReadCameraProfile checks the file's General section, then fills
' CamInfo and the per-camera schedule arrays for each camera it lists. btnLoad_Click stops and
' clears all 16 camera slots before calling it, then on success rebuilds both camera lists, pushes
' settings into each Cam object through PutSettingToCamera and starts playback. Saving goes
' through WriteCameraProfile with SysInfo.Profile as the target, so Save As changes that path
' first.
Option Strict Off
Option Explicit On

Namespace ZenbeNix
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
#Region "User profile related routines"
	''' <summary>
	''' Returns -1 on success and also when the file at SysInfo.Profile does not exist, in which
	''' case CamCount keeps its old value. It returns 2 when General/Title is absent, 3 when it
	''' differs from the application title, and 1 on any runtime error.
	''' </summary>
	Private Function ReadCameraProfile() As Integer
		' Any runtime error jumps to L0, including a value that cannot be converted to a field's
		' type or a count that runs past an array's end. Camera fields already read are kept.
		On Error GoTo L0
		Dim IniFile As THBIniFileLib.THBIniFile
		Dim iCam As Integer, i As Integer, sCam As String
		Dim v As Object
		
		IniFile = New THBIniFileLib.THBIniFile
		
		If My.Computer.FileSystem.FileExists(SysInfo.Profile) Then
			IniFile.Filename = SysInfo.Profile
			IniFile.Load()
			v = IniFile.EntryGet("General", "Title")
			If v Is Nothing Then
				ReadCameraProfile = 2
				IniFile = Nothing
				Exit Function
			ElseIf v <> My.Application.Info.Title.ToString Then 
				ReadCameraProfile = 3
				IniFile = Nothing
				Exit Function
			End If
			
			v = IniFile.EntryGet("General", "TotalCamera")
			If v Is Nothing Then
				SysInfo.CamCount = 0
			Else
				SysInfo.CamCount = v
			End If
			For iCam = 0 To (SysInfo.CamCount - 1)
				' Str gives a leading space for non-negative numbers, which Trim strips, so camera
				' 0 reads section "Camera0".
				sCam = "Camera" & Trim(Str(iCam))
				CamInfo(iCam).IsAssign = True
				
				' Each key falls back to a fixed default when it is absent, so a sparse section
				' still yields a fully filled camera.
				v = IniFile.EntryGet(sCam, "RemoteHost")
				If v Is Nothing Then
					CamInfo(iCam).RemoteHost = "192.168.0.30"
				Else
					CamInfo(iCam).RemoteHost = v
				End If
				
				v = IniFile.EntryGet(sCam, "RemotePort")
				If v Is Nothing Then
					CamInfo(iCam).Port = 80
				Else
					CamInfo(iCam).Port = v
				End If
				
				v = IniFile.EntryGet(sCam, "s1")
				If v Is Nothing Then
					CamInfo(iCam).UserName = "admin"
				Else
					CamInfo(iCam).UserName = v
				End If
				
				v = IniFile.EntryGet(sCam, "s2")
				If v Is Nothing Then
					CamInfo(iCam).Password = "admin"
				Else
					CamInfo(iCam).Password = v
				End If
				
				v = IniFile.EntryGet(sCam, "Name")
				If v Is Nothing Then
					CamInfo(iCam).Name = ""
				Else
					CamInfo(iCam).Name = v
				End If
				
				v = IniFile.EntryGet(sCam, "Location")
				If v Is Nothing Then
					CamInfo(iCam).Location = ""
				Else
					CamInfo(iCam).Location = v
				End If
				
				v = IniFile.EntryGet(sCam, "MacAddress")
				If v Is Nothing Then
					CamInfo(iCam).MacAddress = ""
				Else
					CamInfo(iCam).MacAddress = v
				End If
				
				v = IniFile.EntryGet(sCam, "Sensitivity")
				If v Is Nothing Then
					CamInfo(iCam).Sensitivity = 10
				Else
					CamInfo(iCam).Sensitivity = v
				End If
				
				v = IniFile.EntryGet(sCam, "Alarm")
				If v Is Nothing Then
					CamInfo(iCam).Alarm = False
				Else
					CamInfo(iCam).Alarm = v
				End If
				
				v = IniFile.EntryGet(sCam, "AlarmType")
				If v Is Nothing Then
					CamInfo(iCam).AlarmType = 0
				Else
					CamInfo(iCam).AlarmType = v
				End If
				
				v = IniFile.EntryGet(sCam, "SendMail")
				If v Is Nothing Then
					CamInfo(iCam).SendMail = False
				Else
					CamInfo(iCam).SendMail = v
				End If
				
				v = IniFile.EntryGet(sCam, "TriggerOut")
				If v Is Nothing Then
					CamInfo(iCam).TriggerOut = False
				Else
					CamInfo(iCam).TriggerOut = v
				End If
				
				v = IniFile.EntryGet(sCam, "MusicFile")
				If v Is Nothing Then
					CamInfo(iCam).MusicFile = ""
				Else
					CamInfo(iCam).MusicFile = v
				End If
				
				v = IniFile.EntryGet(sCam, "MotionRecording")
				If v Is Nothing Then
					CamInfo(iCam).MotionRecording = False
				Else
					CamInfo(iCam).MotionRecording = v
				End If
				
				v = IniFile.EntryGet(sCam, "EnableRecycle")
				If v Is Nothing Then
					CamInfo(iCam).EnableRecycle = False
				Else
					CamInfo(iCam).EnableRecycle = v
				End If
				
				' The stored count bounds the loop below, so a count larger than the array slots
				' reserved for one camera fails with an error.
				v = IniFile.EntryGet(sCam, "TotalDatesSch")
				If v Is Nothing Then
					m_iTotalDatesSch(iCam) = 0
				Else
					m_iTotalDatesSch(iCam) = v
				End If
				
				
				' Each camera owns a block of MAX_NUMBER_OF_DATES slots. Camera 2, entry 1 lands
				' at 1 + 2 * MAX_NUMBER_OF_DATES.
				For i = 0 To m_iTotalDatesSch(iCam) - 1
					v = IniFile.EntryGet(sCam, "DatesSchStart" & Trim(i.ToString))
					If v Is Nothing Then
						m_dStartDate(i + MAX_NUMBER_OF_DATES * iCam) = Now
					Else
						m_dStartDate(i + MAX_NUMBER_OF_DATES * iCam) = v
					End If
					
					v = IniFile.EntryGet(sCam, "DatesSchStop" & Trim(i.ToString))
					If v Is Nothing Then
						m_dStopDate(i + MAX_NUMBER_OF_DATES * iCam) = Now
					Else
						m_dStopDate(i + MAX_NUMBER_OF_DATES * iCam) = v
					End If
				Next 
				
				
				' Each camera owns MAX_NUMBER_OF_DAYS * 7 flags, read as keys DaysEnable0 upward.
				' Camera 1, flag 3 lands at 3 + 7 * MAX_NUMBER_OF_DAYS.
				For i = 0 To ((MAX_NUMBER_OF_DAYS * 7) - 1)
					v = IniFile.EntryGet(sCam, "DaysEnable" & Trim(i.ToString))
					If v Is Nothing Then
						m_bDaysSch(i + (MAX_NUMBER_OF_DAYS * iCam) * 7) = False
					Else
						m_bDaysSch(i + (MAX_NUMBER_OF_DAYS * iCam) * 7) = v
					End If
				Next 
				
				' Runtime state is not stored in the file. It restarts as idle, and the last-mail
				' time is set to the load time.
				CamInfo(iCam).IsMotionRecord = False
				CamInfo(iCam).IsRecord = False
				CamInfo(iCam).IsScheduleRecord = False
				CamInfo(iCam).IsSendMail = False
				CamInfo(iCam).LastSendMailTime = Now
				
				CamInfo(iCam).IsListen = False
				CamInfo(iCam).IsTalk = False
				
				' Slot numbers map to themselves; btnLoad_Click looks cameras up through m_iCamNo.
				m_iCamNo(iCam) = iCam
				CamInfo(iCam).Index = iCam
			Next 
		End If
		
		' btnLoad_Click empties this list before calling, so from there nothing gets selected
		' here.
		If lvAllCameraStatus.Items.Count > 0 Then
			lvAllCameraStatus.Items.Item(0).Selected = True
		End If
		
		IniFile = Nothing
		ReadCameraProfile = -1
		Exit Function
' Error path: it points the profile at Camera.ini in the application folder and reports no
' cameras.
L0: 
		IniFile = Nothing
		SysInfo.Profile = My.Application.Info.DirectoryPath & "\Camera.ini"
		SysInfo.CamCount = 0
		ReadCameraProfile = 1
	End Function
#End Region
#Region "Camera properities"
	Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
		Call WriteCameraProfile()
	End Sub
	
	Private Sub btnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.Click
		SaveFileDialog.Filter = "INI File(*.inii)|*.ini"
		SaveFileDialog.FileName = "Temp.ini"
		' The chosen path becomes the current profile before writing, so later plain saves also go
		' to it.
		If SaveFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
			SysInfo.Profile = SaveFileDialog.FileName
			WriteCameraProfile()
			lblProfile.Text = SysInfo.Profile
		End If
	End Sub
	
	Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
		Dim iCam As Integer
		OpenFileDialog.Filter = "INI File(*.inii)|*.ini"
		OpenFileDialog.FileName = "Temp.ini"
		If OpenFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
			' The file is checked before anything is stopped, so a rejected file leaves the
			' running cameras untouched. The results use the ReadCameraProfile codes, with -1 and
			' 0 both letting the load continue.
			Select Case TestCameraProfile(OpenFileDialog.FileName)
				Case -1, 0
				Case 1
					MsgBox("Failed to read profile.", MsgBoxStyle.Exclamation)
					Exit Sub
				Case 2, 3
					MsgBox("Invalid profile.", MsgBoxStyle.Exclamation)
					Exit Sub
			End Select
			
			' All 16 slots are stopped, not just CamCount, so cameras from the previous profile
			' are covered. The one-second pause under a wait cursor comes before their state is
			' cleared.
			For iCam = 0 To 15
				CamStop(iCam)
			Next 
			Me.Cursor = Cursors.WaitCursor
			Sleep(1000)
			Me.Cursor = Cursors.Default
			
			For iCam = 0 To 15
				ClearCamera(iCam)
				m_iTotalDatesSch(iCam) = 0
				m_iCamNo(iCam) = iCam
				CamInfo(iCam).Index = iCam
				
			Next iCam
			
			' Every date and day slot is reset so that entries from the old profile cannot survive
			' under cameras with fewer stored schedules.
			For iCam = 0 To ((MAX_NUMBER_OF_DATES * MAX_NUMBER_OF_CAMERAS) - 1)
				m_dStartDate(iCam) = Now
				m_dStopDate(iCam) = Now
			Next iCam
			
			For iCam = 0 To (((MAX_NUMBER_OF_DAYS * 7) * MAX_NUMBER_OF_CAMERAS) - 1)
				m_bDaysSch(iCam) = False
			Next iCam
			
			lvAllCameraStatus.Items.Clear()
			lvCamList.Items.Clear()
			
			' This must be set before ReadCameraProfile, which reads from SysInfo.Profile.
			SysInfo.Profile = OpenFileDialog.FileName
			
			Select Case ReadCameraProfile()
				Case -1
					lblProfile.Text = SysInfo.Profile
					
					' For each loaded camera, this adds a status row with placeholder columns and
					' a list row, copies settings to the Cam object and then starts it. The 100 ms
					' pause spaces out the starts.
					If SysInfo.CamCount > 0 Then
						For iCam = 0 To (SysInfo.CamCount - 1)
							lvAllCameraStatus.Items.Add(CamInfo(CInt(m_iCamNo(iCam))).RemoteHost)
							lvAllCameraStatus.Items.Item(lvAllCameraStatus.Items.Count - 1).SubItems.Add(CamInfo(iCam).Name)
							lvAllCameraStatus.Items.Item(lvAllCameraStatus.Items.Count - 1).SubItems.Add(CamInfo(iCam).Location)
							lvAllCameraStatus.Items.Item(lvAllCameraStatus.Items.Count - 1).SubItems.Add("On-Link")
							
							lvAllCameraStatus.Items.Item(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
							lvAllCameraStatus.Items.Item(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
							lvAllCameraStatus.Items.Item(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
							lvAllCameraStatus.Items.Item(lvAllCameraStatus.Items.Count - 1).SubItems.Add("N/A")
							lvCamList.Items.Add(CamInfo(CInt(m_iCamNo(iCam))).RemoteHost)
							lvCamList.Items.Item(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(CInt(m_iCamNo(iCam))).Name)
							lvCamList.Items.Item(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(CInt(m_iCamNo(iCam))).MacAddress)
							PutSettingToCamera(iCam)
							Call CamPlay(iCam)
							Sleep(100)
						Next iCam
					End If
				Case 0
				Case 1
					MsgBox("Failed to read profile.", MsgBoxStyle.Exclamation)
				Case 2
					MsgBox("Invalid profile.", MsgBoxStyle.Exclamation)
				Case 3
					MsgBox("Invalid profile.", MsgBoxStyle.Exclamation)
			End Select
		End If
	End Sub
	''' <summary>
	''' Copies connection, credential, file-size and proxy settings from CamInfo and SysInfo onto
	''' Cam(iCam). The last EnableProxyServer value written is SysInfo.EnableProxyServer.
	''' </summary>
	Private Sub PutSettingToCamera(ByVal iCam As Object)
		Cam(iCam).RemoteHost = CamInfo(iCam).RemoteHost
		Cam(iCam).RemotePort = CamInfo(iCam).Port
		Cam(iCam).RecFileSize = SysInfo.FileSize
		Cam(iCam).EnableProxyServer = False
		Cam(iCam).EnableProxyServer = True
		Cam(iCam).ProxyServerAddress = SysInfo.ProxyServerHost
		Cam(iCam).ProxyServerPort = SysInfo.ProxyServerPort
		Cam(iCam).EnableProxyServer = SysInfo.EnableProxyServer
		Cam(iCam).BypassLocalIP = SysInfo.BypassLocalIP
		Cam(iCam).UserName = CamInfo(iCam).UserName
		Cam(iCam).Password = CamInfo(iCam).Password
	End Sub
	
	''' <summary>
	''' Picks the settings page by the selected node's exact text. A node whose caption matches no
	''' case shows nothing, so renaming a node in the tree needs the same change here.
	''' </summary>
	Private Sub tvSetting_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvSetting.AfterSelect
		Dim sKey As String
		sKey = e.Node.Text
		Select Case sKey
			Case "Camera List"
				Call PageOfCameraList()
			Case "Recording Configuration"
				Call PageOfRecord()
			Case "Tools"
				Call PageOfTools()
			Case "Other"
				Call PageOfOther()
			Case "About"
				Call PageOfAbout()
			Case "Proxy Server Configuration"
				Call PageOfProxyServer()
			Case "Motion Configuration"
				Call PageOfMotion()
			Case "EMail Configuration"
				Call PageOfEmail()
			Case "SMS Configuration"
				Call PageOfSMS()
			Case "Schedule-Recording Configuration"
				Call PageOfSchedule()
			Case "Account"
				Call PageOfAccount()
			Case "Audio"
				Call PageOfAudio()
			Case "Camera Configuration"
				Call PageOfCameraConfig()
		End Select
	End Sub
	''' <summary>
	''' Adds at most 5 rows to the date schedule list. The flag is cleared before the dialog opens,
	''' so a row is added only if the dialog sets it back to True.
	''' </summary>
	Private Sub BtnAddDateSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddDatesSchedule.Click
		Dim dStartDate As Date
		Dim dStopDate As Date
		Dim sStartHour As String
		Dim sStartMinute As String
		Dim sStopHour As String
		Dim sStopMinute As String
		
		If lvDatesSchedule.Items.Count < 5 Then
			m_bAddNewDatesSchedule = False
			frmAddDateSchedule.ShowDialog()
			
			If m_bAddNewDatesSchedule Then
				' The row number is the count before adding, so with 2 rows present the new row is
				' labelled "3".
				lvDatesSchedule.Items.Add(Trim(Str(lvDatesSchedule.Items.Count + 1)))
				
				' Pads to two digits: hour 7 becomes "07", while 12 stays "12".
				If m_iNewStartHour > 9 Then
					sStartHour = Trim(Str(m_iNewStartHour))
				Else
					sStartHour = "0" & Trim(Str(m_iNewStartHour))
				End If
				
				If m_iNewStartMinute > 9 Then
					sStartMinute = Trim(Str(m_iNewStartMinute))
				Else
					sStartMinute = "0" & Trim(Str(m_iNewStartMinute))
				End If
				
				' The date text and the padded time, for example " 07:05:00", are joined and
				' parsed back with CDate, so parsing follows the current culture's date format.
				dStartDate = CDate(CStr(m_dNewStartDate) & " " & sStartHour & ":" & sStartMinute & ":00")
				lvDatesSchedule.Items.Item(lvDatesSchedule.Items.Count - 1).SubItems.Add(dStartDate.ToString)
				If m_iNewStopHour > 9 Then
					sStopHour = Trim(Str(m_iNewStopHour))
				Else
					sStopHour = "0" & Trim(Str(m_iNewStopHour))
				End If
				
				If m_iNewStopMinute > 9 Then
					sStopMinute = Trim(Str(m_iNewStopMinute))
				Else
					sStopMinute = "0" & Trim(Str(m_iNewStopMinute))
				End If
				
				dStopDate = CDate(CStr(m_dNewStopDate) & " " & sStopHour & ":" & sStopMinute & ":00")
				lvDatesSchedule.Items.Item(lvDatesSchedule.Items.Count - 1).SubItems.Add(dStopDate.ToString)
			End If
			
		Else
			MsgBox("Allow to establish 5 items at most.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
		End If
		
	End Sub
	
	Private Sub btnRecodPathBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecodPathBrowse.Click
		Dim DriveInfo As IO.DriveInfo
		
		FolderDialog.SelectedPath = My.Application.Info.DirectoryPath
		If FolderDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
			lblRecordPath.Text = FolderDialog.SelectedPath
			DriveInfo = My.Computer.FileSystem.GetDriveInfo(FolderDialog.SelectedPath)
			' Integer division by 1048576 converts bytes to whole megabytes. For example,
			' 5,368,709,120 bytes shows as 5120 MB, with the leading space from Str.
			lblFreeSpace.Text = Str(DriveInfo.AvailableFreeSpace \ 1048576L) & "  MB"
		End If
	End Sub
#End Region
End Class
End Namespace
