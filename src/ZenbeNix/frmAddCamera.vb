' Lets the user add a camera either by picking one from a network device search or by typing an
' address and port. A search starts on the first activation and from the Search button. It clears
' the list, calls frmMain.SearchObj.SearchDevice and locks the controls. SearchObj_FoundDevice
' then appends one row per device, and SearchObj_FoundComplete unlocks everything. AddCamera fills
' TmpCamInfo, rejects a duplicate host and port, and asks frmLogin for credentials. It then tests
' the connection with frmMain.CamTest and, on success, hands off to frmMain.AddCameraIntoList.
Option Strict Off
Option Explicit On

Namespace ZenbeNix
Public Class frmAddCamera
	Inherits System.Windows.Forms.Form
	Private m_bFirst As Boolean
	''' <summary>
	''' True while a device search is running. FormClosing refuses to close while it is set, and
	''' after a search starts only SearchObj_FoundComplete clears it.
	''' </summary>
	Private bSearch As Boolean
	
	
	
	Private Sub frmAddCamera_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		m_bFirst = True
	End Sub
	
	Private Sub frmAddCamera_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated, MyBase.Shown
		
		' Activated fires each time the form regains focus (and, with no window manager, never;
		' so Shown runs it too); m_bFirst, set in Load, limits the column setup and first search
		' to the first call.
		If m_bFirst = True Then
			
			' Add columns.
			lvSearchCamera.Columns.Add("IP Address", 150)
			lvSearchCamera.Columns.Add("Camera name", 150)
			lvSearchCamera.Columns.Add("MAC Address", 150)
			
			bSearch = False
			
			' Cleared before the search starts, so the later Activated or Shown calls never add
			' the three columns a second time.
			m_bFirst = False
			
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor 'change cursor to hourglass
			
			' clear listview before search
			lvSearchCamera.Items.Clear()
			' Search devices
			frmMain.SearchObj.SearchDevice()
			
			' Every button and the list stay disabled until SearchObj_FoundComplete, so no add,
			' new search or cancel can start mid-search.
			bSearch = True
			btnAddCamera.Enabled = False
			btnSearch.Enabled = False
			btnCancel.Enabled = False
			lvSearchCamera.Enabled = False
			
		End If
		
	End Sub
	
	Private Sub frmAddCamera_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		
	End Sub
	
	Private Sub btnAddCamera_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		
		' Any close, whether from Cancel, the title bar or code, is refused while bSearch is set;
		' otherwise the form disposes itself as it closes.
		If bSearch Then
			eventArgs.Cancel = True '--cancel form closing while searching
		Else
			Me.Dispose()
		End If
		
	End Sub
	
	Private Sub btnAddCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCamera.Click
		
		AddCamera()
		
	End Sub
	
	' Perform search camera function
	Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
		
		' Repeats the first-activation search steps: clear the list, start SearchDevice and lock
		' the controls until SearchObj_FoundComplete.
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor 'change cursor to hourglass
		
		' clear listview before search
		lvSearchCamera.Items.Clear()
		' Search devices
		frmMain.SearchObj.SearchDevice()
		
		bSearch = True
		btnAddCamera.Enabled = False
		btnSearch.Enabled = False
		btnCancel.Enabled = False
		lvSearchCamera.Enabled = False
		
	End Sub
	
	' Search device complete
	Public Sub SearchObj_FoundComplete()
		
		' Focusing and scrolling to the first row gives AddCamera, which reads FocusedItem, a row
		' to use; an empty result skips this but still unlocks the form.
		If lvSearchCamera.Items.Count > 0 Then
			lvSearchCamera.FocusedItem = lvSearchCamera.Items(0)
			lvSearchCamera.TopItem = lvSearchCamera.Items(0)
		End If
		
		btnAddCamera.Enabled = True
		btnSearch.Enabled = True
		btnCancel.Enabled = True
		lvSearchCamera.Enabled = True
		
		bSearch = False
		
		'change cursor to default
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	' Found device
	Public Sub SearchObj_FoundDevice(ByVal iCam As Integer)
		
		' iCam is one-based, so iCam 1 sets FoundIndex 0 before the FoundDevice properties are
		' read. The IP becomes the item text and the name and MAC become subitems 1 and 2,
		' matching the column order.
		frmMain.SearchObj.FoundIndex = iCam - 1
		
		lvSearchCamera.Items.Add(frmMain.SearchObj.FoundDeviceIP)
		lvSearchCamera.Items(lvSearchCamera.Items.Count - 1).SubItems.Add(frmMain.SearchObj.FoundDeviceName)
		lvSearchCamera.Items(lvSearchCamera.Items.Count - 1).SubItems.Add(frmMain.SearchObj.FoundDeviceMAC)
		
	End Sub
	
	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		
		Me.Close()
		
	End Sub
	
	Private Sub frmAddCamera_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
		
		If lvSearchCamera.Items.Count > 0 Then
			lvSearchCamera.FocusedItem = lvSearchCamera.Items(0)
			lvSearchCamera.TopItem = lvSearchCamera.Items(0)
		End If
		
	End Sub
	
	Private Sub txtPort_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPort.KeyPress
		
		' Only digits and Backspace pass; any other key is replaced with NullChar so nothing is
		' typed.
		Select Case eventArgs.KeyChar
			Case "0"c To "9"c
			Case ControlChars.Back
			Case Else
				eventArgs.KeyChar = ControlChars.NullChar
		End Select
		
	End Sub
	
	Private Sub lvSearchCamera_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSearchCamera.DoubleClick
		
		Dim iCamItem As Integer
		
		' A double-click adds only when a row is selected, taking the same AddCamera path as the
		' button.
		If lvSearchCamera.Items.Count > 0 Then
			
			If lvSearchCamera.SelectedItems.Count > 0 Then
				
				iCamItem = lvSearchCamera.SelectedItems.Item(0).Index
				
				AddCamera()
				
			End If
			
		End If
		
	End Sub
	
	Private Sub lvSearchCamera_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSearchCamera.SelectedIndexChanged
		
	End Sub
	
	' Add camera into list.
	Private Function AddCamera() As Integer
		
		' Returns 1 when the host and port are already listed and 0 when the typed address or port
		' is rejected. Every other case returns -1, whether the test succeeds or fails.
		Dim iCheck As Integer
		Dim temp As Integer
		Dim iCamItem As Integer
		
		' The camera list holds at most 16 entries; at 16 or more this warns and returns -1 before
		' anything is read.
		If SysInfo.CamCount >= 16 Then
			
			MsgBox("Camera is full !!", MsgBoxStyle.Exclamation)
			AddCamera = -1
			Exit Function
			
		End If
		
		
		' Which path runs depends on the selected tab's caption being exactly "Search"; any other
		' tab uses the typed address and port.
		If tabAddCamera.SelectedTab.Text = "Search" Then
			
			If lvSearchCamera.Items.Count > 0 And lvSearchCamera.SelectedItems.Count > 0 Then
				
				' Reads the focused row by column: the item text is the IP, subitem 1 the name and
				' subitem 2 the MAC.
				TmpCamInfo.Name = Trim(lvSearchCamera.FocusedItem.SubItems(1).Text)
				TmpCamInfo.RemoteHost = Trim(lvSearchCamera.FocusedItem.Text)
				TmpCamInfo.MacAddress = Trim(lvSearchCamera.FocusedItem.SubItems(2).Text)
				iCamItem = lvSearchCamera.SelectedItems.Item(0).Index
				
				' Setting FoundIndex to the selected row's index points FoundDeviceLocation and
				' FoundHttpPort at that search result before they are read.
				frmMain.SearchObj.FoundIndex = iCamItem
				TmpCamInfo.Location = frmMain.SearchObj.FoundDeviceLocation
				
				frmMain.SearchObj.FoundIndex = lvSearchCamera.SelectedItems.Item(0).Index
				TmpCamInfo.Port = frmMain.SearchObj.FoundHttpPort
				
				' A camera counts as a duplicate only when both host and port match one already
				' listed through m_iCamNo. The same IP on port 80 and on port 8080 is therefore
				' accepted.
				For temp = 0 To SysInfo.CamCount - 1
					If CamInfo(m_iCamNo(temp)).RemoteHost = TmpCamInfo.RemoteHost Then
						
						If CamInfo(m_iCamNo(temp)).Port = TmpCamInfo.Port Then
							MsgBox("The camera is already exist on camera list.", MsgBoxStyle.Critical)
							AddCamera = 1 '-- Exist.
							Exit Function
						End If
						
					End If
				Next 
				
				' Old credentials are cleared so none from an earlier add reach the test. Only if
				' SysInfo.LoginWnd is true after the modal frmLogin are the new m_sLoginID and
				' m_sLoginPWD used.
				TmpCamInfo.UserName = ""
				TmpCamInfo.Password = ""
				m_sLoginID = ""
				m_sLoginPWD = ""
				SysInfo.LoginMode = 1
				
				frmLogin.txtUserName.Text = ""
				frmLogin.txtPwd.Text = ""
				frmLogin.ShowDialog()
				frmLogin.Dispose()
				If SysInfo.LoginWnd Then
					
					frmMain.CamTest.RemoteHost = TmpCamInfo.RemoteHost
					frmMain.CamTest.RemotePort = TmpCamInfo.Port
					frmMain.CamTest.UserName = m_sLoginID
					frmMain.CamTest.Password = m_sLoginPWD
					
					TmpCamInfo.UserName = m_sLoginID
					TmpCamInfo.Password = m_sLoginPWD
					iCheck = frmMain.CamTest.Test(TmpCamInfo.RemoteHost, TmpCamInfo.Port, m_sLoginID, m_sLoginPWD)
					
					' The test result is read as -1 for success and 401 for rejected credentials.
					' Any other value is reported as a connection failure.
					Select Case iCheck
						
						Case -1
							
							SysInfo.AddCamWnd = True '--Unload this form when tabpage chagned.
							frmMain.AddCameraIntoList()
							
						Case 401
							
							MsgBox("Invalid Admin ID or password !!", MsgBoxStyle.Exclamation)
							
						Case Else
							
							MsgBox("Failed to connect camera !!", MsgBoxStyle.Exclamation)
							
					End Select
					
				End If
				
			End If
			
		Else
			
			If txtIPAddress.Text = "" Then
				
				MsgBox("Invalid IP Address !!", MsgBoxStyle.Exclamation)
				Exit Function
				
			End If
			
			If txtPort.Text = "" Then
				
				MsgBox("Invalid port value !!", MsgBoxStyle.Exclamation)
				Exit Function
				
			End If
			
			' Pasted text can hold non-digits, so it must be numeric; this then bounds the port to
			' 0..65535, which also keeps the CInt below in range.
			If Not IsNumeric(Trim(txtPort.Text)) OrElse Val(Trim(txtPort.Text)) < 0 Or Val(Trim(txtPort.Text)) > 65535 Then
				
				MsgBox("Invalid port value !!", MsgBoxStyle.Exclamation)
				Exit Function
				
			End If
			
			' The name stays empty on this path, since no search result supplies one.
			TmpCamInfo.Name = Trim("")
			TmpCamInfo.RemoteHost = Trim(txtIPAddress.Text)
			' A pasted "80.6" passes the checks above, and CLng rounds it to 81 before CInt.
			TmpCamInfo.Port = CInt(CLng(Trim(txtPort.Text)))
			
			For temp = 0 To SysInfo.CamCount - 1
				If CamInfo(m_iCamNo(temp)).RemoteHost = TmpCamInfo.RemoteHost Then
					
					If CamInfo(m_iCamNo(temp)).Port = TmpCamInfo.Port Then
						MsgBox("The camera is already exist on camera list.", MsgBoxStyle.Critical)
						AddCamera = 1 '-- Exist.
						Exit Function
					End If
					
				End If
			Next 
			
			m_sLoginID = ""
			m_sLoginPWD = ""
			SysInfo.LoginMode = 1
			
			frmLogin.txtUserName.Text = ""
			frmLogin.txtPwd.Text = ""
			frmLogin.ShowDialog()
			frmLogin.Dispose()
			If SysInfo.LoginWnd Then
				
				'-- fix the problem.
				Me.Refresh()
				lvSearchCamera.Refresh()
				Sleep(10)
				
				frmMain.CamTest.RemoteHost = TmpCamInfo.RemoteHost
				frmMain.CamTest.RemotePort = TmpCamInfo.Port
				frmMain.CamTest.UserName = m_sLoginID
				frmMain.CamTest.Password = m_sLoginPWD
				
				TmpCamInfo.UserName = m_sLoginID
				TmpCamInfo.Password = m_sLoginPWD
				
				' The inputs and buttons are locked and the cursor set to wait while Test runs,
				' then restored afterwards whatever the result.
				txtIPAddress.Enabled = False
				txtPort.Enabled = False
				btnAddCamera.Enabled = False
				btnCancel.Enabled = False
				Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
				iCheck = frmMain.CamTest.Test(TmpCamInfo.RemoteHost, TmpCamInfo.Port, m_sLoginID, m_sLoginPWD)
				
				Select Case iCheck
					
					Case -1
						SysInfo.AddCamWnd = True '--Unload this form when tabpage chagned.
						frmMain.AddCameraIntoList()
						
					Case 401
						
						MsgBox("Invalid Admin ID or password !!", MsgBoxStyle.Exclamation)
						
					Case Else
						
						MsgBox("Failed to connect camera !!", MsgBoxStyle.Exclamation)
						
				End Select
				
				txtIPAddress.Enabled = True
				txtPort.Enabled = True
				btnAddCamera.Enabled = True
				btnCancel.Enabled = True
				Me.Cursor = System.Windows.Forms.Cursors.Arrow
				
			End If
			
		End If
		
		AddCamera = -1
		
	End Function
End Class
End Namespace
