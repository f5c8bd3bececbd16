' Sets up the main camera form at startup and arranges its camera preview panels. Init puts the
' sixteen designer controls into indexable arrays and resets system and per-camera fields to
' defaults before ReadMainSettingFile and ReadCameraSettingFile run. It then fills the camera
' status list, applies the current layout and starts the timers. ChangeViewMode picks one of
' ViewMode0–3, which show 1, 4, 9 or 16 panels chosen through m_iCamNo and write each panel's size
' into Cambg, CamInfo and Cam. PutActiveBorder recolours every camera's skin border and sets audio
' focus, and RefreshViewSelectBtnStatus swaps button images to match the view mode, camera count
' and lock mode.
Option Strict Off
Option Explicit On

Namespace RENSANOR
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' The order of steps matters: the control arrays are filled first, the language file is read
	''' before its message and status strings are used, and preview handles are assigned before any
	''' layout or border routine runs.
	''' </summary>
	Sub Init()
		
		Dim i As Integer
		Dim Bmp As Bitmap
		Dim sChar As String
		Dim iRet As Integer
		
		' Every other routine here reaches these controls by camera number 0–15 through Cam, Cambg
		' and skCam, so the arrays must be filled before anything else uses them.
		Cam(0) = Cam0 : Cam(1) = Cam1 : Cam(2) = Cam2 : Cam(3) = Cam3
		Cam(4) = Cam4 : Cam(5) = Cam5 : Cam(6) = Cam6 : Cam(7) = Cam7
		Cam(8) = Cam8 : Cam(9) = Cam9 : Cam(10) = Cam10 : Cam(11) = Cam11
		Cam(12) = Cam12 : Cam(13) = Cam13 : Cam(14) = Cam14 : Cam(15) = Cam15
		
		Cambg(0) = vpCam0 : Cambg(1) = vpCam1 : Cambg(2) = vpCam2 : Cambg(3) = vpCam3
		Cambg(4) = vpCam4 : Cambg(5) = vpCam5 : Cambg(6) = vpCam6 : Cambg(7) = vpCam7
		Cambg(8) = vpCam8 : Cambg(9) = vpCam9 : Cambg(10) = vpCam10 : Cambg(11) = vpCam11
		Cambg(12) = vpCam12 : Cambg(13) = vpCam13 : Cambg(14) = vpCam14 : Cambg(15) = vpCam15
		
		skCam(0) = AxSkinForm0 : skCam(1) = AxSkinForm1 : skCam(2) = AxSkinForm2 : skCam(3) = AxSkinForm3
		skCam(4) = AxSkinForm4 : skCam(5) = AxSkinForm5 : skCam(6) = AxSkinForm6 : skCam(7) = AxSkinForm7
		skCam(8) = AxSkinForm8 : skCam(9) = AxSkinForm9 : skCam(10) = AxSkinForm10 : skCam(11) = AxSkinForm11
		skCam(12) = AxSkinForm12 : skCam(13) = AxSkinForm13 : skCam(14) = AxSkinForm14 : skCam(15) = AxSkinForm15
		
		' Each skin control loads camera.skn from the application folder; PutActiveBorder later
		' looks up the skin's Top, Bottom, Left and Right objects.
		For i = 0 To 15
			skCam(i).SkinPath = My.Application.Info.DirectoryPath & "\camera.skn"
		Next
		
		palCam.Visible = False
		palSetting.Visible = False
		
		
		
		'init system info parameter
		SysInfo.ActiveCam = 0
		SysInfo.LastActiveCam = 0
		SysInfo.ViewMode = MODE_1
		SysInfo.SettingMode = False
		SysInfo.FullScreenMode = False
		SysInfo.ScanMode = False
		SysInfo.LockMode = False
		SysInfo.LoginMode = FALSE_
		SysInfo.AddCamWnd = False
		SysInfo.CamCount = 0
		SysInfo.LoginWnd = False
		SysInfo.ScanDelay = 2
		SysInfo.ScanIndex = 0
		SysInfo.IsAllRecord = False
		SysInfo.MotionSensitivity = 50
		SysInfo.SnapshotPath = My.Application.Info.DirectoryPath
		
		' A backslash is appended when the path lacks one, so file names can later be joined to it
		' directly.
		sChar = SysInfo.SnapshotPath.Substring(SysInfo.SnapshotPath.Length - 1)
		If sChar <> "\" Then
			SysInfo.SnapshotPath = SysInfo.SnapshotPath & "\"
		End If
		
		
		SysInfo.Profile = My.Application.Info.DirectoryPath & "\Camera.ini"
		SysInfo.RecordPath = My.Application.Info.DirectoryPath
		SysInfo.FileSize = 20 '20 Mb
		SysInfo.ReservedSpace = 1000 '1Gb
		SysInfo.RecycleSize = 1000 '1Gb
		SysInfo.EnableRecycle = False
		SysInfo.ProxyServerHost = ""
		SysInfo.ProxyServerPort = 8080
		SysInfo.EnableProxyServer = False
		SysInfo.BypassLocalIP = True
		
		
		'init camera info parameter
		
		SysInfo.MailFile = ""
		SysInfo.MailFrom = ""
		SysInfo.MailHost = ""
		SysInfo.MailID = ""
		SysInfo.MailPWD = ""
		SysInfo.MailSubject = ""
		SysInfo.MailTo = ""
		SysInfo.MailInterval = 5
		SysInfo.LogoTransparentColor = Color_Silver
		SysInfo.AdminID = ""
		SysInfo.AdminPWD = ""
		m_bBypassActive = False
		m_bBypassButton = False
		
		
		' These loops run 0 To MAX_CAM_NO inclusive, so each per-camera array must hold MAX_CAM_NO
		' + 1 entries.
		For i = 0 To MAX_CAM_NO
			m_iTotalDatesSch(i) = 0
		Next
		
		For i = 0 To MAX_CAM_NO
			m_dStartDate(i) = Now
			m_dStopDate(i) = Now
		Next
		
		' Clears every flag from index 0 through 5375, which is 5376 entries.
		For i = 0 To 5375
			m_bDaysSch(i) = False
		Next
		
		For i = 0 To MAX_CAM_NO
			CamInfo(i).Sensitivity = 10
			CamInfo(i).Alarm = False
			CamInfo(i).AlarmType = 0
			CamInfo(i).SendMail = False
			CamInfo(i).TriggerOut = False
			CamInfo(i).MusicFile = ""
			CamInfo(i).MotionRecording = False
			CamInfo(i).EnableRecycle = False
			CamInfo(i).IsSendMail = False
			CamInfo(i).LastSendMailTime = Now
			CamInfo(i).MotionTriggerOut = False
			' This starts as an identity mapping, so slot i shows camera i; the layout routines
			' and the status list read cameras through m_iCamNo rather than by index directly.
			m_iCamNo(i) = i
			
			CamInfo(i).RemoteHost = ""
			CamInfo(i).Port = 0
			CamInfo(i).UserName = ""
			CamInfo(i).Password = ""
			CamInfo(i).PrevViewhWnd = 0
			CamInfo(i).PrevViewWidth = 0
			CamInfo(i).PrevViewHeight = 0
			CamInfo(i).IsAssign = False
			CamInfo(i).Index = i
			CamInfo(i).MotionTextTime = Now
			CamInfo(i).IsShowMotionText = False
			CamInfo(i).IsListen = False
			CamInfo(i).IsTalk = False
			CamInfo(i).Sensitivity1 = FALSE_
			CamInfo(i).Sensitivity2 = FALSE_
			CamInfo(i).Sensitivity0 = FALSE_
			
			CamInfo(i).VideoStreamType = 0
			CamInfo(i).SupportMJPEG = False
			CamInfo(i).SupportMPEG4 = False
			CamInfo(i).SupportMotion = False
			CamInfo(i).SupportPT = False
			CamInfo(i).SupportTalk = False
			CamInfo(i).SupportListen = False
			CamInfo(i).Audio = False
			CamInfo(i).TriggerOut = False
			CamInfo(i).SupportTriggerOut = False
			CamInfo(i).SupportTriggerIn = False
			CamInfo(i).TriggerIn1 = False
			' WebCamera is tested inside the per-camera loop. When it is zero, the trigger-out
			' button and the pan/tilt panel are hidden; otherwise they are shown. The same
			' visibility is set again on every pass.
			If WebCamera = 0 Then
				
				Cam(i).MailType = 1 '0 Pop3 mail server , 1 smtp mail server
				
				cmdTriggerOut.Visible = False
				
				panelPT.Visible = False
				
			Else
				
				
				Cam(i).MailType = 0 'Pop3 mail
				
				cmdTriggerOut.Visible = True
				panelPT.Visible = True
				
			End If
			
		Next
		
		
		m_sCameraString = "Camera"
		
		
		' The status is refreshed here with the defaults and again near the end of Init, after the
		' settings files and layout have been applied.
		Call RefreshCamStatus(SysInfo.ActiveCam)
		
		lvAllCameraStatus.View = View.Details
		lvCamList.View = View.Details
		lvCameraConfig.View = View.Details
		lvDatesSchedule.View = View.Details
		
		
		
		Call ReadLanguageFile()
		
		
		' Only Cam(0)'s AudioDevice is checked. If it is False, one warning is shown and Audio is
		' cleared for every camera.
		If Cam(0).AudioDevice = False Then
			MsgBox(m_sMessage(22), MsgBoxStyle.Exclamation)
			
			For i = 0 To MAX_CAM_NO
				CamInfo(i).Audio = False
			Next
		End If
		
		
		Call PutViewHWnd()
		Call PutActiveBorder(SysInfo.ActiveCam)
		
		
		Call InitSettingPage()
		
		
		Call ReadMainSettingFile()
		
		' iRet is an Integer compared with True. With Option Strict Off, True converts to -1, so
		' rows are added only when the function returns a value equal to -1.
		iRet = ReadCameraSettingFile()
		
		lvAllCameraStatus.Items.Clear()
		If iRet = True Then
			For i = 0 To SysInfo.CamCount - 1
				
				' Each row gets the host, name and location, the first status string, three empty
				' columns and the ninth status string, eight columns in all.
				lvAllCameraStatus.Items.Add((CamInfo(m_iCamNo(i)).RemoteHost))
				lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add((CamInfo(i).Name))
				lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add((CamInfo(i).Location))
				lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(m_sStatusString(0))
				lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
				lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
				lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add("")
				If True Then
					lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(m_sStatusString(8))
				End If
				
			Next
			
		End If
		
		' When no cameras were loaded the list stays empty and nothing is selected.
		If lvAllCameraStatus.Items.Count > 0 Then
			lvAllCameraStatus.Items.Item(0).Selected = True
		End If
		
		Call ChangeViewMode(SysInfo.ViewMode)
		
		
		m_bRefreshList = False
		
		tmrTime.Enabled = True
		
		
		' Settings are pushed to all sixteen slots, not just the first SysInfo.CamCount, always in
		' m_iCamNo order.
		For i = 0 To 15
			Call PutSettingToCamera(m_iCamNo(i))
		Next i
		
		
		lvAllCameraStatus.Select()
		
		
		bPoint = False
		
		tmrMotionText.Enabled = True
		
		' EmptyCameraMode receives False when no camera is configured and True when at least one
		' is.
		If SysInfo.CamCount < 1 Then
			Call EmptyCameraMode(False)
		Else
			Call EmptyCameraMode(True)
		End If
		
		
		Call SearchObj.CreateFirewallAllowedProgram(Handle.ToInt32)
		
		
		Dim sLastChar As String
		Dim sCurrentAppPath As String
		
		' This applies the same trailing-backslash rule to build the folder that logo.bmp is read
		' from. The Bitmap constructor throws if the file is missing or is not a valid image.
		sLastChar = My.Application.Info.DirectoryPath.Substring(My.Application.Info.DirectoryPath.Length - 1)
		
		If sLastChar <> "\" Then
			sCurrentAppPath = My.Application.Info.DirectoryPath & "\"
		Else
			sCurrentAppPath = My.Application.Info.DirectoryPath
		End If
		
		Bmp = New System.Drawing.Bitmap(sCurrentAppPath & "logo.bmp")
		
		
		' Color_Transparent, like any value not listed here, leaves the bitmap unchanged; each
		' other constant makes that one colour transparent.
		Select Case SysInfo.LogoTransparentColor
			Case Color_Transparent
				
			Case Color_White
				Bmp.MakeTransparent(Color.White)
			Case Color_Silver
				Bmp.MakeTransparent(Color.Silver)
			Case Color_Yellow
				Bmp.MakeTransparent(Color.Yellow)
			Case Color_Pink
				Bmp.MakeTransparent(Color.Pink)
		End Select
		
		Panel1.BackgroundImage = Bmp
		
		' This only drops the local reference; the panel keeps using the image.
		Bmp = Nothing
		
		
		Call RefreshCamStatus(SysInfo.ActiveCam)
		
		Call RefreshViewSelectBtnStatus()
		
		
		
		' tmrStart is enabled as the last step, after settings, list, layout and logo are all in
		' place.
		tmrStart.Enabled = True
		
	End Sub
	''' <summary>
	''' Fills lvDaysSchedule with 48 half-hour rows, two per hour, from "00:00-00:30" to
	''' "23:30-00:00". Str puts a leading space before non-negative numbers, which is why Trim is
	''' applied. For example, i = 9 gives "09:00-09:30" and "09:30-10:00", where ToString("00") pads
	''' the next hour; i = 23 wraps its second row to "00:00".
	''' </summary>
	Sub InitSettingPage()
		
		Dim i As Integer
		Dim sListText As String
		
		i = 0
		Do While True
			If i < 10 Then
				sListText = "0" & Trim(Str(i)) & ":" & "00" & "-" & "0" & Trim(Str(i)) & ":" & "30"
				lvDaysSchedule.Items.Add((sListText))
				
				sListText = "0" & Trim(Str(i)) & ":" & "30" & "-" & (i + 1).ToString("00") & ":" & "00"
				lvDaysSchedule.Items.Add((sListText))
			Else
				sListText = Trim(Str(i)) & ":" & "00" & "-" & Trim(Str(i)) & ":" & "30"
				lvDaysSchedule.Items.Add((sListText))
				If i = 23 Then
					sListText = Trim(Str(i)) & ":" & "30" & "-" & "00" & ":" & "00"
				Else
					sListText = Trim(Str(i)) & ":" & "30" & "-" & Trim(Str(i + 1)) & ":" & "00"
				End If
				lvDaysSchedule.Items.Add((sListText))
			End If
			
			i = i + 1
			
			If i > 23 Then
				Exit Do
				
			End If
		Loop 
		
		cboCameraOfMotion.Items.Clear()
		
	End Sub
	
	''' <summary>
	''' Gives each Cam control the window handle of its matching background panel as an Int32, so
	''' its preview is tied to that panel.
	''' </summary>
	Sub PutViewHWnd()
		
		Dim i As Integer
		
		For i = 0 To MAX_CAM_NO
			
			Cam(i).PreviewHWND = Cambg(i).Handle.ToInt32 ' Camera preview win handle
			
		Next i
	End Sub
	
	''' <summary>
	''' Rebuilds the status list from the first SysInfo.CamCount slots, reading host and name
	''' through m_iCamNo and filling the other six columns with single spaces so each row still has
	''' eight columns.
	''' </summary>
	Sub RefreshList()
		Dim i As Integer
		
		
		lvAllCameraStatus.Items.Clear()
		
		For i = 0 To SysInfo.CamCount - 1
			
			lvAllCameraStatus.Items.Add((CamInfo(m_iCamNo(i)).RemoteHost))
			lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add((CamInfo(m_iCamNo(i)).Name))
			lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
			lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
			lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
			lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
			lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
			lvAllCameraStatus.Items(lvAllCameraStatus.Items.Count - 1).SubItems.Add(" ")
			
			
		Next
		
		
	End Sub
	''' <summary>
	''' MODE_FULL_SCREEN changes no layout here; in that case only the status is refreshed.
	''' </summary>
	Sub ChangeViewMode(ByVal iMode As Integer)
		Select Case iMode
			Case MODE_1
				
				Call ViewMode0(SysInfo.ActiveCam)
				
			Case MODE_4
				
				Call ViewMode1(SysInfo.ActiveCam)
				
			Case MODE_9
				
				Call ViewMode2(SysInfo.ActiveCam)
				
			Case MODE_16
				
				Call ViewMode3(SysInfo.ActiveCam)
				
				
			Case MODE_FULL_SCREEN
				
				
		End Select
		
		Call RefreshCamStatus(SysInfo.ActiveCam)
		
	End Sub
	''' <summary>
	''' Hides every panel, then shows only iCam at 640x480 at (10,10), and records that size in
	''' CamInfo and the Cam control.
	''' </summary>
	Sub ViewMode0(ByVal iCam As Integer)
		Dim i As Integer
		
		For i = 0 To MAX_CAM_NO
			Cambg(i).Visible = False
		Next
		
		Cambg(iCam).Width = 640
		Cambg(iCam).Height = 480
		Cambg(iCam).Left = 10
		Cambg(iCam).Top = 10
		
		CamInfo(iCam).PrevViewWidth = 640
		CamInfo(iCam).PrevViewHeight = 480
		
		Cam(iCam).PreviewWidth = 640
		Cam(iCam).PreviewHeight = 480
		Cambg(iCam).Visible = True
	End Sub
	''' <summary>
	''' Shows a page of four panels. CamInfo(iCam).Index picks where the page starts: for example,
	''' Index 6 gives NoOfCam 4, so slots m_iCamNo(4) to m_iCamNo(7) fill the 2x2 grid as 320x240
	''' tiles at x 7 or 333 and y 7 or 253. An Index of 16 or more matches no case and leaves the
	''' start at 0.
	''' </summary>
	Sub ViewMode1(ByVal iCam As Integer)
		Dim i As Integer, iCam1 As Integer
		Dim Index As Integer, NoOfCam As Integer
		
		
		For i = 0 To MAX_CAM_NO
			Cambg(i).Visible = False
		Next
		
		
		Index = CamInfo(iCam).Index
		
		Select Case Index
			Case Is < 4
				
				
				NoOfCam = 0
				
			Case Is < 8
				NoOfCam = 4
				
			Case Is < 12
				NoOfCam = 8
				
			Case Is < 16
				
				NoOfCam = 12
				
		End Select
		
		For i = 0 To 3
			
			
			iCam1 = m_iCamNo(NoOfCam)
			
			Select Case i
				Case 0
					Cambg(iCam1).Left = 7
					Cambg(iCam1).Top = 7
				Case 1
					Cambg(iCam1).Left = 333
					Cambg(iCam1).Top = 7
				Case 2
					Cambg(iCam1).Left = 7
					Cambg(iCam1).Top = 253
				Case 3
					Cambg(iCam1).Left = 333
					Cambg(iCam1).Top = 253
			End Select
			
			Cambg(iCam1).Width = 320
			Cambg(iCam1).Height = 240
			
			CamInfo(iCam1).PrevViewWidth = 320
			CamInfo(iCam1).PrevViewHeight = 240
			
			Cam(iCam1).PreviewWidth = 320
			Cam(iCam1).PreviewHeight = 240
			Cambg(iCam1).Visible = True
			
			
			NoOfCam = NoOfCam + 1
			
			' This wraps slot numbers back to 0 after 15 so m_iCamNo is never read past its
			' sixteen display slots.
			If NoOfCam > 15 Then
				NoOfCam = 0
			End If
			
		Next i
		
	End Sub
	''' <summary>
	''' Shows nine 213x160 tiles in a 3x3 grid. An Index below 9 starts at slot 0; 9 to 15 starts at
	''' slot 9, so that page shows slots 9 to 15 and then wraps to slots 0 and 1.
	''' </summary>
	Sub ViewMode2(ByVal iCam As Integer)
		Dim i As Integer, iCam1 As Integer
		Dim Index As Integer, NoOfCam As Integer
		
		For i = 0 To MAX_CAM_NO
			Cambg(i).Visible = False
		Next
		
		Index = CamInfo(iCam).Index
		
		Select Case Index
			Case Is < 9
				NoOfCam = 0
				
			Case Is < 16
				NoOfCam = 9
				
				
		End Select
		
		For i = 0 To 8
			
			iCam1 = m_iCamNo(NoOfCam)
			
			Select Case i
				Case 0
					Cambg(iCam1).Left = 5
					Cambg(iCam1).Top = 5
				Case 1
					Cambg(iCam1).Left = 223
					Cambg(iCam1).Top = 5
				Case 2
					Cambg(iCam1).Left = 441
					Cambg(iCam1).Top = 5
				Case 3
					Cambg(iCam1).Left = 5
					Cambg(iCam1).Top = 170
				Case 4
					Cambg(iCam1).Left = 223
					Cambg(iCam1).Top = 170
				Case 5
					Cambg(iCam1).Left = 441
					Cambg(iCam1).Top = 170
				Case 6
					Cambg(iCam1).Left = 5
					Cambg(iCam1).Top = 335
				Case 7
					Cambg(iCam1).Left = 223
					Cambg(iCam1).Top = 335
				Case 8
					Cambg(iCam1).Left = 441
					Cambg(iCam1).Top = 335
			End Select
			
			Cambg(iCam1).Width = 213
			Cambg(iCam1).Height = 160
			
			CamInfo(iCam1).PrevViewWidth = 213
			CamInfo(iCam1).PrevViewHeight = 160
			
			Cam(iCam1).PreviewWidth = 213
			Cam(iCam1).PreviewHeight = 160
			Cambg(iCam1).Visible = True
			
			
			NoOfCam = NoOfCam + 1
			
			If NoOfCam > 15 Then
				NoOfCam = 0
			End If
			
		Next i
	End Sub
	''' <summary>
	''' Shows all sixteen slots as 160x120 tiles in a 4x4 grid, stepping 164 pixels across and 124
	''' down from (4,4). iCam is not used, because every slot is visible.
	''' </summary>
	Sub ViewMode3(ByVal iCam As Integer)
		Dim i As Integer
		Dim iCam1 As Integer
		Dim NoOfCam As Integer
		
		For i = 0 To MAX_CAM_NO
			Cambg(i).Visible = False
		Next
		
		
		NoOfCam = 0
		
		
		For i = 0 To 15
			
			iCam1 = m_iCamNo(NoOfCam)
			
			Select Case i
				Case 0
					Cambg(iCam1).Left = 4
					Cambg(iCam1).Top = 4
				Case 1
					Cambg(iCam1).Left = 168
					Cambg(iCam1).Top = 4
				Case 2
					Cambg(iCam1).Left = 332
					Cambg(iCam1).Top = 4
				Case 3
					Cambg(iCam1).Left = 496
					Cambg(iCam1).Top = 4
				Case 4
					Cambg(iCam1).Left = 4
					Cambg(iCam1).Top = 128
				Case 5
					Cambg(iCam1).Left = 168
					Cambg(iCam1).Top = 128
				Case 6
					Cambg(iCam1).Left = 332
					Cambg(iCam1).Top = 128
				Case 7
					Cambg(iCam1).Left = 496
					Cambg(iCam1).Top = 128
				Case 8
					Cambg(iCam1).Left = 4
					Cambg(iCam1).Top = 252
				Case 9
					Cambg(iCam1).Left = 168
					Cambg(iCam1).Top = 252
				Case 10
					Cambg(iCam1).Left = 332
					Cambg(iCam1).Top = 252
				Case 11
					Cambg(iCam1).Left = 496
					Cambg(iCam1).Top = 252
				Case 12
					Cambg(iCam1).Left = 4
					Cambg(iCam1).Top = 376
				Case 13
					Cambg(iCam1).Left = 168
					Cambg(iCam1).Top = 376
				Case 14
					Cambg(iCam1).Left = 332
					Cambg(iCam1).Top = 376
				Case 15
					Cambg(iCam1).Left = 496
					Cambg(iCam1).Top = 376
			End Select
			
			Cambg(iCam1).Width = 160
			Cambg(iCam1).Height = 120
			
			CamInfo(iCam1).PrevViewWidth = 160
			CamInfo(iCam1).PrevViewHeight = 120
			
			Cam(iCam1).PreviewWidth = 160
			Cam(iCam1).PreviewHeight = 120
			Cambg(iCam1).Visible = True
			
			
			NoOfCam = NoOfCam + 1
			
			If NoOfCam > 15 Then
				NoOfCam = 0
			End If
			
		Next
	End Sub
	''' <summary>
	''' Walks all sixteen skin forms. The panel for iCam gets the "BgColor 255 -" script on its four
	''' edges and every other panel gets "BgColor 0 -". In full-screen mode all panels get "BgColor
	''' 0 -". Audio focus is also set here, so it follows the border.
	''' </summary>
	Sub PutActiveBorder(ByVal iCam As Integer)
		Dim sScriptString As String
		Dim lCamIndex As Long
		Dim Top, Bottom, Left, Right As ACTIVESKINLib.SkinObject
		
		Top = New ACTIVESKINLib.SkinObject
		Bottom = New ACTIVESKINLib.SkinObject
		Left = New ACTIVESKINLib.SkinObject
		Right = New ACTIVESKINLib.SkinObject
		
		lCamIndex = 0
		Do While True
			
			Top = skCam(lCamIndex).SkinObject.FindObject("Top")
			Bottom = skCam(lCamIndex).SkinObject.FindObject("Bottom")
			Left = skCam(lCamIndex).SkinObject.FindObject("Left")
			Right = skCam(lCamIndex).SkinObject.FindObject("Right")
			
			' In full-screen mode no border is highlighted, even for iCam.
			If SysInfo.ViewMode = MODE_FULL_SCREEN Then
				sScriptString = "BgColor 0 -"
			Else
				If lCamIndex = iCam Then
					sScriptString = "BgColor 255 -"
				Else
					sScriptString = "BgColor 0 -"
				End If
			End If
			
			Call Top.ExecuteScript(sScriptString)
			Call Bottom.ExecuteScript(sScriptString)
			Call Left.ExecuteScript(sScriptString)
			Call Right.ExecuteScript(sScriptString)
			
			If lCamIndex = iCam Then
				' Talk support is read from SysInfo.ActiveCam, not from iCam. When the active
				' camera differs from LastActiveCam, talk is stopped on the previous camera and
				' its IsTalk flag is cleared.
				If CamInfo(SysInfo.ActiveCam).SupportTalk = True Then
					'audio talk.
					
					If lCamIndex <> SysInfo.LastActiveCam Then
						CamInfo(SysInfo.LastActiveCam).IsTalk = False
						Cam(SysInfo.LastActiveCam).StopAudioTalk()
						
					End If
					
				End If
				
				' FocusCamera becomes True only when Audio, SupportListen, IsAssign and IsListen
				' are all True. If Audio is True but SupportListen is False, the current
				' FocusCamera value is left unchanged.
				If CamInfo(lCamIndex).Audio = True Then
					If CamInfo(lCamIndex).SupportListen = True Then
						If CamInfo(lCamIndex).IsAssign = True Then
							If CamInfo(lCamIndex).IsListen = True Then
								Cam(lCamIndex).FocusCamera = True
							Else
								Cam(lCamIndex).FocusCamera = False
							End If
						Else
							Cam(lCamIndex).FocusCamera = False
							
						End If
					End If
				Else
					Cam(lCamIndex).FocusCamera = False
					
				End If
				
				If CamInfo(lCamIndex).SupportPT = True Then
					
					
				Else
					
				End If
				
			Else
				' Every panel other than iCam loses audio focus.
				Cam(lCamIndex).FocusCamera = False
				
			End If
			
			
			lCamIndex = lCamIndex + 1
			If lCamIndex > 15 Then
				Exit Do
			End If
		Loop 
		
	End Sub
	
	''' <summary>
	''' Prev/next use the a_ images only when more cameras exist than the layout shows, for example
	''' 5 cameras in MODE_4 (5 &gt; 4). In MODE_16 and full-screen mode they always use the e_
	''' images.
	''' </summary>
	Sub RefreshViewSelectBtnStatus()
		
		
		
		If SysInfo.ViewMode <> MODE_FULL_SCREEN Then
			
			
			Select Case SysInfo.ViewMode
				Case MODE_1
					
					If SysInfo.CamCount > 1 Then
						cmdPrev.Image = My.Resources.a_38
						cmdNext.Image = My.Resources.a_40
					Else
						cmdPrev.Image = My.Resources.e_38
						cmdNext.Image = My.Resources.e_40
					End If
					
				Case MODE_4
					
					If SysInfo.CamCount > 4 Then
						cmdPrev.Image = My.Resources.a_38
						cmdNext.Image = My.Resources.a_40
					Else
						cmdPrev.Image = My.Resources.e_38
						cmdNext.Image = My.Resources.e_40
					End If
					
					
				Case MODE_9
					
					If SysInfo.CamCount > 9 Then
						cmdPrev.Image = My.Resources.a_38
						cmdNext.Image = My.Resources.a_40
					Else
						cmdPrev.Image = My.Resources.e_38
						cmdNext.Image = My.Resources.e_40
					End If
					
					
				Case MODE_16
					
					cmdPrev.Image = My.Resources.e_38
					cmdNext.Image = My.Resources.e_40
					
					
					
			End Select
			
			
		Else
			
			cmdPrev.Image = My.Resources.e_38
			cmdNext.Image = My.Resources.e_40
			
			
		End If
		
		' The scan button shows e_34 when locked or when there is at most one camera, b_34 in
		' full-screen mode with two or more cameras, and a_34 otherwise.
		If SysInfo.LockMode = True Then
			
			cmdScan.Image = My.Resources.e_34
		Else
			If SysInfo.CamCount > 1 Then
				If SysInfo.ViewMode = MODE_FULL_SCREEN Then
					cmdScan.Image = My.Resources.b_34
				Else
					
					cmdScan.Image = My.Resources.a_34
				End If
			Else
				cmdScan.Image = My.Resources.e_34
				
			End If
		End If
		
		
		
		
		
	End Sub
	
End Class
End Namespace
