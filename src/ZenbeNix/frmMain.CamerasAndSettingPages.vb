' Lays out, highlights and drives up to sixteen camera views on the main form, and switches the
' settings panels. The array m_iCamNo maps each display or list slot to a camera number: slots
' below SysInfo.CamCount hold the assigned cameras in list order, and the rest hold unassigned
' cameras. ViewMode3, the deletion handler and the PageOf methods all read that mapping, and the
' deletion handler rebuilds it along with each CamInfo(n).Index. Activating a camera goes through
' PutActiveBorder, which stops talk on the previously active camera, sets the focus flags and then
' calls RefreshCamStatus to update the toolbar images. Recording start and stop keep three
' per-camera flags in step with the status text.
Imports ACTIVESKINLib.SkinObjectClass
Imports System.Net.Sockets
#Disable Warning BC42016 ' Conversion from 'Integer' to 'Short' may cause overflow.
Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Arranges sixteen 160x120 tiles in a 4x4 grid with 4-pixel margins and gaps. Columns start at
    ''' 4, 168, 332 and 496 and rows at 4, 128, 252 and 376, so slot 5 lands at Left 168, Top 128.
    ''' Slot n shows camera m_iCamNo(n), so the grid follows list order rather than camera number.
    ''' </summary>
    Public Sub ViewMode3(ByVal iCam As Integer)
        Dim iLoop As Integer
        Dim iIndex As Integer
        Dim iCamNo As Integer

        '-----------------
        ' reset all
        '-----------------
        For iLoop = 0 To 15
            ' Hides all sixteen backgrounds first, so no tile from a previous layout stays
            ' visible.
            Me.Cambg(iLoop).Visible = False
        Next

        '-----------------
        ' load all
        '-----------------
        iIndex = 0
        iLoop = 0

        Do Until iLoop = 16
            ' iIndex advances in step with iLoop, so slot iLoop always shows the camera mapped at
            ' m_iCamNo(iLoop).
            iCamNo = CType(m_iCamNo(iIndex), Integer)
            Select Case iLoop
                Case 0
                    Me.Cambg(iCamNo).Left = 4
                    Me.Cambg(iCamNo).Top = 4
                Case 1
                    Me.Cambg(iCamNo).Left = (2 * 80) + 8
                    Me.Cambg(iCamNo).Top = 4
                Case 2
                    Me.Cambg(iCamNo).Left = (4 * 80) + 12
                    Me.Cambg(iCamNo).Top = 4
                Case 3
                    Me.Cambg(iCamNo).Left = (6 * 80) + 16
                    Me.Cambg(iCamNo).Top = 4
                Case 4
                    Me.Cambg(iCamNo).Left = 4
                    Me.Cambg(iCamNo).Top = (2 * 60) + 8
                Case 5
                    Me.Cambg(iCamNo).Left = (2 * 80) + 8
                    Me.Cambg(iCamNo).Top = (2 * 60) + 8
                Case 6
                    Me.Cambg(iCamNo).Left = (4 * 80) + 12
                    Me.Cambg(iCamNo).Top = (2 * 60) + 8
                Case 7
                    Me.Cambg(iCamNo).Left = (6 * 80) + 16
                    Me.Cambg(iCamNo).Top = (2 * 60) + 8

                Case 8
                    Me.Cambg(iCamNo).Left = 4
                    Me.Cambg(iCamNo).Top = (4 * 60) + 12
                Case 9
                    Me.Cambg(iCamNo).Left = (2 * 80) + 8
                    Me.Cambg(iCamNo).Top = (4 * 60) + 12
                Case 10
                    Me.Cambg(iCamNo).Left = (4 * 80) + 12
                    Me.Cambg(iCamNo).Top = (4 * 60) + 12
                Case 11
                    Me.Cambg(iCamNo).Left = (6 * 80) + 16
                    Me.Cambg(iCamNo).Top = (4 * 60) + 12

                Case 12
                    Me.Cambg(iCamNo).Left = 4
                    Me.Cambg(iCamNo).Top = (6 * 60) + 16
                Case 13
                    Me.Cambg(iCamNo).Left = (2 * 80) + 8
                    Me.Cambg(iCamNo).Top = (6 * 60) + 16
                Case 14
                    Me.Cambg(iCamNo).Left = (4 * 80) + 12
                    Me.Cambg(iCamNo).Top = (6 * 60) + 16
                Case 15
                    Me.Cambg(iCamNo).Left = (6 * 80) + 16
                    Me.Cambg(iCamNo).Top = (6 * 60) + 16

            End Select
            Me.Cambg(iCamNo).Width = (2 * 80)
            Me.Cambg(iCamNo).Height = (2 * 60)

            ' The size is stored in CamInfo as well as set on the control, so other code can read
            ' the preview size from the shared state.
            CamInfo(iCamNo).PrevViewWidth = (2 * 80)
            CamInfo(iCamNo).PrevViewHeight = (2 * 60)
            Me.Cam(iCamNo).PreviewWidth = (2 * 80)
            Me.Cam(iCamNo).PreviewHeight = (2 * 60)

            Me.Cambg(iCamNo).Visible = True

            iIndex = iIndex + 1
            ' iIndex reaches 16 only after the last slot has been placed, so the wrap to 0 never
            ' selects a camera.
            If iIndex > 15 Then
                iIndex = 0
            End If

            iLoop = iLoop + 1
        Loop
    End Sub
    ''' <summary>
    ''' Marks iCam as the active view by running a border-colour script on the Top, Bottom, Left and
    ''' Right skin objects of every one of the sixteen skins. The active skin gets value 255 and all
    ''' others get 0. In view mode 4 every skin gets 0, so no border is highlighted. The method also
    ''' moves audio focus to the new camera, then refreshes the toolbar for it.
    ''' </summary>
    Public Sub PutActiveBorder(ByVal iCam As Integer)
        Dim s As String
        Dim i As Long
        Dim [sTop] As New ACTIVESKINLib.SkinObject()
        Dim sBottom As New ACTIVESKINLib.SkinObject()
        Dim sLeft As New ACTIVESKINLib.SkinObject()
        Dim sRight As New ACTIVESKINLib.SkinObject()

        For i = 0 To 15

            ' The four border parts are looked up by name in each skin, so every skin must define
            ' objects called Top, Bottom, Left and Right.
            [sTop] = CType(Me.skCam(i).SkinObject, ACTIVESKINLib.ISkinObjectDisp).FindObject("Top")
            sBottom = CType(Me.skCam(i).SkinObject, ACTIVESKINLib.ISkinObjectDisp).FindObject("Bottom")
            sLeft = CType(Me.skCam(i).SkinObject, ACTIVESKINLib.ISkinObjectDisp).FindObject("Left")
            sRight = CType(Me.skCam(i).SkinObject, ACTIVESKINLib.ISkinObjectDisp).FindObject("Right")

            If SysInfo.ViewMode = 4 Then
                s = "BgColor 0 -"
            Else
                If i = iCam Then
                    s = "BgColor 255 -"
                Else
                    s = "BgColor 0 -"
                End If
            End If

            CType([sTop], ACTIVESKINLib.ISkinObjectDisp).ExecuteScript(s)
            CType(sBottom, ACTIVESKINLib.ISkinObjectDisp).ExecuteScript(s)
            CType(sLeft, ACTIVESKINLib.ISkinObjectDisp).ExecuteScript(s)
            CType(sRight, ACTIVESKINLib.ISkinObjectDisp).ExecuteScript(s)

            If i = iCam Then
                ' Talk is stopped on SysInfo.LastActiveCam only when the active camera actually
                ' changes. Callers must set LastActiveCam before calling, as the delete handler
                ' does.
                If i <> SysInfo.LastActiveCam Then
                    '-----------------
                    ' stop the talk
                    '-----------------
                    CamInfo(SysInfo.LastActiveCam).IsTalk = False
                    Cam(SysInfo.LastActiveCam).StopAudioTalk()
                End If

                ' FocusCamera ends up True for at most one camera: the active one, and only while
                ' it is assigned and listening. Every other camera is set to False on each pass.
                If CamInfo(i).IsAssign Then
                    If CamInfo(i).IsListen Then
                        '-----------------
                        ' focus on this camera
                        '-----------------
                        Cam(i).FocusCamera = True
                    Else
                        Cam(i).FocusCamera = False
                    End If
                Else
                    Cam(i).FocusCamera = False
                End If
            Else
                Cam(i).FocusCamera = False
            End If
        Next

        ' Runs after the loop, so the toolbar reflects the state left by the talk shutdown above.
        RefreshCamStatus(iCam)
    End Sub
    ''' <summary>
    ''' Shows the record, listen and talk states of iCam on the toolbar by picking the _b image when
    ''' a flag is set and the _a image when it is clear. For an unassigned camera the images are
    ''' left as they were.
    ''' </summary>
    Public Sub RefreshCamStatus(ByVal iCam As Integer)
        If CamInfo(iCam).IsAssign Then
            If CamInfo(iCam).IsRecord Then
                Me.cmdRecord.Image = My.Resources._002_b
            Else
                Me.cmdRecord.Image = My.Resources._002_a
            End If

            If CamInfo(iCam).IsListen Then
                Me.cmdAudio.Image = My.Resources._004_b
            Else
                Me.cmdAudio.Image = My.Resources._004_a
            End If

            If CamInfo(iCam).IsTalk Then
                Me.cmdTalk.Image = My.Resources._005_b
            Else
                Me.cmdTalk.Image = My.Resources._005_a
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts video before audio listening, and CamStop undoes the two in the reverse order.
    ''' </summary>
    Private Sub CamPlay(ByVal iCam As Integer)

        Cam(iCam).Play()
        Cam(iCam).AudioListen()

    End Sub

    Private Sub CamStop(ByVal iCam As Integer)

        Cam(iCam).StopAudioListen()
        Cam(iCam).Stop()

    End Sub

    ''' <summary>
    ''' Makes sure the recording folders exist, points the camera's recorders at them and starts one
    ''' of three recordings. RecordMode 0 sets IsRecord, mode 1 sets IsScheduleRecord and mode 2
    ''' sets IsMotionRecord. CamStopRecord clears the same flags per mode.
    ''' </summary>
    Private Sub CamStartRecord(ByVal iCam As Integer, ByVal RecordMode As Integer, ByVal Param1 As Integer, ByVal Param2 As Integer)
        Dim spath, path, path1, path2 As String

        ' SysInfo.RecordPath must not be empty, because Substring(Length - 1) needs at least one
        ' character. For example, "D:\Rec" becomes spath "D:\Rec\" and then path "D:\Rec", and a
        ' value already ending in "\" gives the same result.
        spath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
        If spath <> "\" Then
            spath = SysInfo.RecordPath + "\"
        Else
            spath = SysInfo.RecordPath
        End If

        path = Mid$(spath, 1, spath.Length - 1)

        If Not My.Computer.FileSystem.DirectoryExists(path) Then
            My.Computer.FileSystem.CreateDirectory(path)
        End If

        ' Each camera gets its own folder named host_port, for example D:\Rec\cam1_80, with
        ' separate subfolders for the two recorders. Both subfolders are created up front
        ' whichever mode is started.
        path1 = path + "\" + Cam(iCam).RemoteHost + "_" + Cam(iCam).RemotePort.ToString() + "\NormalRecordingFile"
        If Not My.Computer.FileSystem.DirectoryExists(path1) Then
            My.Computer.FileSystem.CreateDirectory(path1)
        End If

        path2 = path + "\" + Cam(iCam).RemoteHost + "_" + Cam(iCam).RemotePort.ToString() + "\MotionRecordingFile"
        If Not My.Computer.FileSystem.DirectoryExists(path2) Then
            My.Computer.FileSystem.CreateDirectory(path2)
        End If
        Cam(iCam).RecordPath = path1
        Cam(iCam).MotionRecordPath = path2

        ' Recycling runs before a mode 0 or mode 1 start, and only when it is enabled for this
        ' camera. Motion recording never triggers it.
        If RecordMode = 0 Or RecordMode = 1 Then
            If CamInfo(iCam).EnableRecycle Then
                DoRecycle(iCam)
            End If
        End If

        Select Case RecordMode
            Case 0
                ' An already running recording is not restarted, so repeated calls do not emit
                ' duplicate status text.
                If CamInfo(iCam).IsRecord = False Then
                    Cam(iCam).StartRecord()
                    CamInfo(iCam).IsRecord = True
                    PutStatusText(CamInfo(iCam).Index, "Record", "On")

                    If CamInfo(iCam).EnableRecycle Then
                        PutStatusText(CamInfo(iCam).Index, "Recycle", "On")
                    Else
                        PutStatusText(CamInfo(iCam).Index, "Recycle", "Off")
                    End If

                End If

                ' If a mode 1 recording is running, it is stopped and restarted 100 ms later under
                ' IsRecord, so the same recorder carries on as a mode 0 recording. Without the
                ' stop, IsScheduleRecord would stay set and a later mode 1 stop would end this
                ' recording.
                If CamInfo(iCam).IsScheduleRecord Then
                    Cam(iCam).StopRecord()
                    CamInfo(iCam).IsScheduleRecord = False

                    Sleep(100)
                    Cam(iCam).StartRecord()
                    CamInfo(iCam).IsRecord = True
                End If

            Case 1
                ' The guard checks IsRecord, not IsScheduleRecord, so a mode 1 start while mode 0
                ' is recording does nothing.
                If CamInfo(iCam).IsRecord = False Then
                    Cam(iCam).StartRecord()
                    CamInfo(iCam).IsScheduleRecord = True
                    PutStatusText(CamInfo(iCam).Index, "Record", "On")

                    If CamInfo(iCam).EnableRecycle Then
                        PutStatusText(CamInfo(iCam).Index, "Recycle", "On")
                    Else
                        PutStatusText(CamInfo(iCam).Index, "Recycle", "Off")
                    End If
                End If

            Case 2
                Cam(iCam).StartMotionRecord()
                CamInfo(iCam).IsMotionRecord = True
                PutStatusText(CamInfo(iCam).Index, "Record", "On")

        End Select

    End Sub

    ''' <summary>
    ''' Clears the flag for the given mode after stopping its recorder. Modes 0 and 1 both call
    ''' StopRecord on the same recorder, so stopping either ends that recording.
    ''' </summary>
    Private Sub CamStopRecord(ByVal iCam As Integer, ByVal RecordMode As Integer, ByVal Param1 As Integer, ByVal Param2 As Integer)
        If RecordMode = 0 Then
            Cam(iCam).StopRecord()
            CamInfo(iCam).IsRecord = False
        End If

        If RecordMode = 1 Then
            Cam(iCam).StopRecord()
            CamInfo(iCam).IsScheduleRecord = False
        End If

        If RecordMode = 2 Then
            Cam(iCam).StopMotionRecord()
            CamInfo(iCam).IsMotionRecord = False
        End If

        ' The Record and Recycle status turns Off only when all three flags are clear. For
        ' example, stopping mode 2 while IsRecord is still True leaves the status On.
        If CamInfo(iCam).IsRecord = False And CamInfo(iCam).IsScheduleRecord = False And CamInfo(iCam).IsMotionRecord = False Then
            PutStatusText(CamInfo(iCam).Index, "Record", "Off")
            PutStatusText(CamInfo(iCam).Index, "Recycle", "Off")
        End If

    End Sub

    Private Sub PutListViewStatusText(ByVal iNo As Integer, ByVal sItem As String, ByVal sText As String)
        Select Case sItem
            Case "IP"
            Case "Name"
            Case "Location"
            Case "Connect"
            Case "Recording"
            Case "Recycle"
            Case "Motion"
            Case "TriggerIn"
        End Select
    End Sub

    '--------------------------------------------------------------------------------------------------------
    Private Sub btnAddNewCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCamera.Click
        ' Opens the add-camera dialog with an empty address and port 80, but only while fewer than
        ' sixteen cameras are listed, matching the sixteen display slots. ShowDialog blocks until
        ' the dialog closes, so AddCamWnd is cleared both before and after it.
        Dim count As Integer

        count = lvCamList.Items.Count
        If SysInfo.CamCount < 16 Then
            SysInfo.AddCamWnd = False
            frmAddCamera.txtIPAddress.Text = ""
            frmAddCamera.txtPort.Text = "80"
            frmAddCamera.ShowDialog()
            SysInfo.AddCamWnd = False
        Else
            MsgBox("Maximum amount of the Camera on list are 16.", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected camera from the list and rebuilds the slot mapping so it stays a full
    ''' arrangement of cameras 0 to 15. For example, with CamCount 3 and m_iCamNo starting 5,2,7,
    ''' deleting row 1 shifts 7 into slot 1, and slots 2 to 15 are then refilled with the unassigned
    ''' cameras 0,1,2,3,4,6,8 and so on in ascending order.
    ''' </summary>
    Private Sub btnDelecteCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelecteCamera.Click
        Dim bIsActive As Boolean
        Dim i, j, iCam As Integer

        '-----------------
        ' check the number of the items in list view (Camera List)
        '-----------------
        Dim liCnt As Integer = lvCamList.Items.Count
        If liCnt < 1 Then
            Return
        End If

        '-----------------
        ' check any item is selected
        '-----------------
        Dim iCnt As Integer = lvCamList.SelectedItems.Count
        If iCnt < 1 Then
            Return
        End If

        '------------------
        ' Get selected item index
        '------------------
        Dim li As ListViewItem = lvCamList.SelectedItems(0)
        ' List rows and m_iCamNo slots share the same order, so the row index is the slot index.
        ' Values above 15 would run past the sixteen-slot array.
        Dim iIndex As Integer = li.Index
        If iIndex < 0 Or iIndex > 15 Then
            Return
        End If

        '-----------------
        ' check the user wants to delete or not
        '-----------------
        If MsgBox("Are you sure ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Return
        End If

        ' m_bCameraReset is held True while the mapping is rebuilt and is set back to False once
        ' every Index is consistent again.
        m_bCameraReset = True
        iCam = CType(m_iCamNo(iIndex), Integer)

        '-----------------
        ' stop the camera
        '-----------------
        CamStop(iCam)

        '-----------------
        ' is the delete item equal active item ??
        '-----------------
        bIsActive = False
        ' The test is made before any slot is shifted, because m_iCamNo(iIndex) still names the
        ' deleted camera at this point.
        If SysInfo.ActiveCam = m_iCamNo(iIndex) Then bIsActive = True

        '-----------------
        ' remove the item from list view
        '-----------------
        lvCamList.Items.RemoveAt(iIndex)

        ' Clearing IsAssign before the refill below is what makes the deleted camera rejoin the
        ' unassigned tail.
        CamInfo(iCam).IsAssign = False

        '-----------------
        ' update the number of camera
        '-----------------
        SysInfo.CamCount = lvCamList.Items.Count

        '-----------------
        ' updated the status list
        '-----------------
        If lvAllCameraStatus.Items.Count > 0 Then
            ' Assumes the status list has its rows in the same order as the camera list.
            lvAllCameraStatus.Items.RemoveAt(iIndex)
        End If

        '-----------------
        ' update the m_iCamNo array
        '-----------------
        For i = iIndex To SysInfo.CamCount - 1
            ' Shifts slots iIndex+1 through CamCount left by one. CamCount has already dropped by
            ' one, so the last read is the old final assigned slot.
            m_iCamNo(i) = m_iCamNo(i + 1)
        Next

        '-----------------
        ' add unselected camera
        '-----------------
        j = SysInfo.CamCount
        ' Appends every unassigned camera in ascending number order, from slot CamCount onward,
        ' which fills exactly the remaining slots.
        For i = 0 To 15
            If CamInfo(i).IsAssign = False Then
                m_iCamNo(j) = i
                j = j + 1
            End If
        Next

        ' Writes each camera's slot back into CamInfo.Index, so PutStatusText and other code that
        ' goes through Index address the camera's new row.
        For i = 0 To 15
            j = CType(m_iCamNo(i), Integer)
            CamInfo(j).Index = i
        Next

        m_bCameraReset = False

        If bIsActive Then
            ' The deleted camera becomes LastActiveCam, so PutActiveBorder stops its talk while
            ' moving the highlight to the camera now in slot 0.
            SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = CType(m_iCamNo(0), Integer)
            Call PutActiveBorder(SysInfo.ActiveCam)
        End If

        ' Re-runs the current layout, so the grid reflects the new slot order whether or not the
        ' active camera changed.
        Call ChangeViewMode(SysInfo.ViewMode)
    End Sub

    ''' <summary>
    ''' Each PageOf method shows its own panel and hides the others. This one lists the assigned
    ''' cameras in slot order with host, name and MAC address.
    ''' </summary>
    Private Sub PageOfCameraList()
        palCameraList.Visible = True

        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False
        '------------------------------------------------------------------------
        ' clear the item in list view 
        '------------------------------------------------------------------------
        lvCamList.Items.Clear()
        Dim iCam As Integer
        Dim i As Integer

        '------------------------------------------------------------------------
        ' fill the item from array to listview
        '------------------------------------------------------------------------
        For i = 0 To SysInfo.CamCount - 1
            iCam = CType(m_iCamNo(i), Integer)
            lvCamList.Items.Add(CamInfo(iCam).RemoteHost)
            lvCamList.Items(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(iCam).Name)
            lvCamList.Items(lvCamList.Items.Count - 1).SubItems.Add(CamInfo(iCam).MacAddress)
        Next

        lblProfile.Text = SysInfo.Profile
    End Sub
    ''' <summary>
    ''' Shows the recording panel and loads the record path, file-size choice, recycle limit and the
    ''' per-slot recycle checkboxes from the shared settings.
    ''' </summary>
    Private Sub PageOfRecord()
        palCameraList.Visible = False

        palRecord.Visible = True

        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        lblRecordPath.Text = SysInfo.RecordPath

        Me.cboFileSize.Items.Clear()
        Me.cboFileSize.Items.Add("20")
        Me.cboFileSize.Items.Add("40")
        Me.cboFileSize.Items.Add("60")
        Me.cboFileSize.Items.Add("80")
        Me.cboFileSize.Items.Add("100")

        Dim i As Integer

        ' A stored size that is not one of the five listed values falls back to the first entry,
        ' 20.
        Select Case SysInfo.FileSize
            Case 20
                Me.cboFileSize.SelectedItem = Me.cboFileSize.Items(0)
            Case 40
                Me.cboFileSize.SelectedItem = Me.cboFileSize.Items(1)
            Case 60
                Me.cboFileSize.SelectedItem = Me.cboFileSize.Items(2)
            Case 80
                Me.cboFileSize.SelectedItem = Me.cboFileSize.Items(3)
            Case 100
                Me.cboFileSize.SelectedItem = Me.cboFileSize.Items(4)
            Case Else
                Me.cboFileSize.SelectedItem = Me.cboFileSize.Items(0)
        End Select

        ' A recycle size outside 1000 to 1000000 is reset to 1000 before it reaches the control,
        ' so the saved setting is corrected as well.
        If SysInfo.RecycleSize > 1000000 Or SysInfo.RecycleSize < 1000 Then SysInfo.RecycleSize = 1000
        Me.nudRecycleSize.Value = SysInfo.RecycleSize
        ' Checkbox chkRecycleN reflects the camera in slot N-1 and is enabled only when at least N
        ' cameras exist. With CamCount 3, only boxes 1 to 3 are enabled, and the disabled boxes
        ' keep their previous checked state.
        If SysInfo.CamCount >= 16 Then
            Me.chkRecycle16.Enabled = True
            Me.chkRecycle16.Checked = CamInfo(CType(m_iCamNo(15), Integer)).EnableRecycle
        Else
            Me.chkRecycle16.Enabled = False
        End If

        If SysInfo.CamCount >= 15 Then
            Me.chkRecycle15.Enabled = True
            Me.chkRecycle15.Checked = CamInfo(CType(m_iCamNo(14), Integer)).EnableRecycle
        Else
            Me.chkRecycle15.Enabled = False
        End If

        If SysInfo.CamCount >= 14 Then
            Me.chkRecycle14.Enabled = True
            Me.chkRecycle14.Checked = CamInfo(CType(m_iCamNo(13), Integer)).EnableRecycle
        Else
            Me.chkRecycle14.Enabled = False
        End If

        If SysInfo.CamCount >= 13 Then
            Me.chkRecycle13.Enabled = True
            Me.chkRecycle13.Checked = CamInfo(CType(m_iCamNo(12), Integer)).EnableRecycle
        Else
            Me.chkRecycle13.Enabled = False
        End If

        If SysInfo.CamCount >= 12 Then
            Me.chkRecycle12.Enabled = True
            Me.chkRecycle12.Checked = CamInfo(CType(m_iCamNo(11), Integer)).EnableRecycle
        Else
            Me.chkRecycle12.Enabled = False
        End If

        If SysInfo.CamCount >= 11 Then
            Me.chkRecycle11.Enabled = True
            Me.chkRecycle11.Checked = CamInfo(CType(m_iCamNo(10), Integer)).EnableRecycle
        Else
            Me.chkRecycle11.Enabled = False
        End If

        If SysInfo.CamCount >= 10 Then
            Me.chkRecycle10.Enabled = True
            Me.chkRecycle10.Checked = CamInfo(CType(m_iCamNo(9), Integer)).EnableRecycle
        Else
            Me.chkRecycle10.Enabled = False
        End If

        If SysInfo.CamCount >= 9 Then
            Me.chkRecycle9.Enabled = True
            Me.chkRecycle9.Checked = CamInfo(CType(m_iCamNo(8), Integer)).EnableRecycle
        Else
            Me.chkRecycle9.Enabled = False
        End If

        If SysInfo.CamCount >= 8 Then
            Me.chkRecycle8.Enabled = True
            Me.chkRecycle8.Checked = CamInfo(CType(m_iCamNo(7), Integer)).EnableRecycle
        Else
            Me.chkRecycle8.Enabled = False
        End If

        If SysInfo.CamCount >= 7 Then
            Me.chkRecycle7.Enabled = True
            Me.chkRecycle7.Checked = CamInfo(CType(m_iCamNo(6), Integer)).EnableRecycle
        Else
            Me.chkRecycle7.Enabled = False
        End If

        If SysInfo.CamCount >= 6 Then
            Me.chkRecycle6.Enabled = True
            Me.chkRecycle6.Checked = CamInfo(CType(m_iCamNo(5), Integer)).EnableRecycle
        Else
            Me.chkRecycle6.Enabled = False
        End If

        If SysInfo.CamCount >= 5 Then
            Me.chkRecycle5.Enabled = True
            Me.chkRecycle5.Checked = CamInfo(CType(m_iCamNo(4), Integer)).EnableRecycle
        Else
            Me.chkRecycle5.Enabled = False
        End If

        If SysInfo.CamCount >= 4 Then
            Me.chkRecycle4.Enabled = True
            Me.chkRecycle4.Checked = CamInfo(CType(m_iCamNo(3), Integer)).EnableRecycle
        Else
            Me.chkRecycle4.Enabled = False
        End If

        If SysInfo.CamCount >= 3 Then
            Me.chkRecycle3.Enabled = True
            Me.chkRecycle3.Checked = CamInfo(CType(m_iCamNo(2), Integer)).EnableRecycle
        Else
            Me.chkRecycle3.Enabled = False
        End If

        If SysInfo.CamCount >= 2 Then
            Me.chkRecycle2.Enabled = True
            Me.chkRecycle2.Checked = CamInfo(CType(m_iCamNo(1), Integer)).EnableRecycle
        Else
            Me.chkRecycle2.Enabled = False
        End If

        If SysInfo.CamCount >= 1 Then
            Me.chkRecycle1.Enabled = True
            Me.chkRecycle1.Checked = CamInfo(CType(m_iCamNo(0), Integer)).EnableRecycle
        Else
            Me.chkRecycle1.Enabled = False
        End If

        ' Clears all 48 entries of m_bTmpDays each time the page opens.
        For i = 0 To 47
            m_bTmpDays(i) = False
        Next

        If SysInfo.RecordPath <> "" Then
            Dim drive As System.IO.DriveInfo = My.Computer.FileSystem.GetDriveInfo(SysInfo.RecordPath)
            ' Integer division by 1048576 turns bytes into whole megabytes, so 5368709120 bytes
            ' shows as 5120 MB. Str puts a leading space before a positive number.
            Me.lblFreeSpace.Text = Str(drive.AvailableFreeSpace \ 1048576) + "  MB"
        End If

    End Sub

    Private Sub PageOfAudio()

        palCameraList.Visible = False

        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False

        palAudio.Visible = True

        palCameraConfig.Visible = False

        ' Shows the application title and version on lblVersion, the same text that PageOfAbout
        ' sets.
        lblVersion.Text = My.Application.Info.Title + " " + My.Application.Info.Version.ToString()

    End Sub

    Private Sub PageOfAbout()

        palCameraList.Visible = False

        palRecord.Visible = False
        palAbout.Visible = True
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        lblVersion.Text = My.Application.Info.Title + " " + My.Application.Info.Version.ToString()
    End Sub

    Private Sub PageOfCameraConfig()
        palCameraList.Visible = False

        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = True

        '------------------------------------------------------------------------
        ' clear the item in list view 
        '------------------------------------------------------------------------
        lvCameraConfig.Items.Clear()

        '------------------------------------------------------------------------
        ' fill the item from array to listview
        '------------------------------------------------------------------------
        Dim iCam As Integer
        ' Lists the assigned cameras in slot order, as the camera list page does, but with
        ' location in place of MAC address.
        For i As Integer = 0 To SysInfo.CamCount - 1
            iCam = CType(m_iCamNo(i), Integer)
            Me.lvCameraConfig.Items.Add(CamInfo(iCam).RemoteHost)
            Me.lvCameraConfig.Items(Me.lvCameraConfig.Items.Count - 1).SubItems.Add(CamInfo(iCam).Name)
            Me.lvCameraConfig.Items(Me.lvCameraConfig.Items.Count - 1).SubItems.Add(CamInfo(iCam).Location)
        Next

    End Sub

    Private Sub PageOfOther()
        palCameraList.Visible = False

        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = False
        palOther.Visible = True
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        ' A scan delay outside 2 to 20 is reset to 2. For example, a stored 25 becomes 2 and is
        ' saved back to SysInfo.
        If SysInfo.ScanDelay > 20 Or SysInfo.ScanDelay < 2 Then SysInfo.ScanDelay = 2
        nudScanDelay.Value = SysInfo.ScanDelay

    End Sub

    Private Sub PageOfTools()
        palCameraList.Visible = False

        palRecord.Visible = False
        palAbout.Visible = False
        palTools.Visible = True
        palOther.Visible = False
        palProxy.Visible = False
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

    End Sub

    Private Sub PageOfProxyServer()
        palCameraList.Visible = False

        palRecord.Visible = False
        palAbout.Visible = False
        ' Unlike the other pages, two panels end up visible here: palTools and palProxy.
        palTools.Visible = True
        palOther.Visible = False
        palProxy.Visible = True
        palMotion.Visible = False
        palEMail.Visible = False
        palSMS.Visible = False
        palSchedule.Visible = False
        palAccount.Visible = False
        palAudio.Visible = False
        palCameraConfig.Visible = False

        Me.chkEnableProxy.Checked = SysInfo.EnableProxyServer
        Me.txtProxyServer.Text = SysInfo.ProxyServerHost
        Me.txtProxyPort.Text = CType(SysInfo.ProxyServerPort, String)
        Me.chkBypassProxy.Checked = SysInfo.BypassLocalIP
        ' The host, port and bypass fields are enabled only while the proxy checkbox is ticked.
        If Me.chkEnableProxy.Checked = True Then
            Me.txtProxyServer.Enabled = True
            Me.txtProxyPort.Enabled = True
            Me.chkBypassProxy.Enabled = True
        Else
            Me.txtProxyServer.Enabled = False
            Me.txtProxyPort.Enabled = False
            Me.chkBypassProxy.Enabled = False
        End If
    End Sub
End Class
End Namespace
#Enable Warning BC42016 ' Conversion from 'Integer' to 'Short' may cause overflow.
