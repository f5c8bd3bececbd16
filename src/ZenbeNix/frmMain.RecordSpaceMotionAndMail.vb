' Manages per-camera recording disk space and handles the form's motion-alarm, mail, status-list
' and schedule controls. CheckOneCameraRecordSpace decides whether a camera may record by
' comparing the drive's free space with the recycle quota still unused by recording cameras.
' DoRecycle deletes the oldest .avi files from a camera's NormalRecordingFile folder until the
' sizes fit. The handlers share SysInfo, CamInfo and Cam, and m_iCamNo maps a list or combo
' position to a camera index. cboCameraOfMotion loads one camera's CamInfo into the controls,
' btnApplyMotion writes them back, and the timers clear motion text or stop motion recordings.
Option Strict Off
Option Explicit On

Imports System.IO

Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False unless drive free space, minus a 500 MB reserve, exceeds the quota still
    ''' unused by every counted camera. With recycling off for iCam, that camera's own folder must
    ''' also be under quota. Example: RecycleSize 1000 MB, two counted cameras using 300 MB and 1200
    ''' MB, 2000 MB free. Unused quota is 700 MB, since the overfull camera adds nothing, and 1500
    ''' MB &gt; 700 MB passes.
    ''' </summary>
    Private Function CheckOneCameraRecordSpace(ByVal iCam As Integer) As Boolean
        ' Scripting.Folder.Size counts files in all subfolders, so a host_port folder's size
        ' includes its NormalRecordingFile and MotionRecordingFile subfolders.
        Dim SearchFiles As New Scripting.FileSystemObject
        Dim i As Integer
        Dim ninfo As DriveInfo
        Dim sPath As String
        Dim sIsString As String
        Dim sNormalDir As String
        Dim sRecycleDir As String
        Dim Folder1 As Scripting.Folder
        Dim dFolderSize As Double
        Dim dDiffSizeOtherCam As Double

        Dim dRecycleStillUsed As Double
        Dim dVerifyDiskSpace As Double
        ' Running total in bytes of quota that counted cameras may still fill.
        dRecycleStillUsed = 0

        For i = 0 To SysInfo.CamCount - 1
            ' A camera counts when it is recording, has scheduled recording, or its list position
            ' equals CamInfo(iCam).Index, so the camera being checked is included before it
            ' starts.
            If (CamInfo(m_iCamNo(i)).IsRecord = True) Or (CamInfo(m_iCamNo(i)).IsScheduleRecord = True) Or i = CamInfo(iCam).Index Then
                ' Forces one trailing backslash, then Mid drops the last character, so "D:\Rec"
                ' and "D:\Rec\" both give "D:\Rec".
                sPath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
                If sPath <> "\" Then
                    sIsString = SysInfo.RecordPath & "\"
                Else
                    sIsString = SysInfo.RecordPath
                End If

                sPath = Microsoft.VisualBasic.Mid(sIsString, 1, sIsString.Length - 1)
                If Not My.Computer.FileSystem.DirectoryExists(sPath) Then My.Computer.FileSystem.CreateDirectory(sPath)

                ' Each camera's folder is named host_port, e.g. RemoteHost "cam1" on port 80 gives
                ' "D:\Rec\cam1_80".
                sRecycleDir = sPath & "\" & Cam(m_iCamNo(i)).RemoteHost & "_" & Cam(m_iCamNo(i)).RemotePort.ToString

                If Not My.Computer.FileSystem.DirectoryExists(sRecycleDir) Then My.Computer.FileSystem.CreateDirectory(sRecycleDir)

                Folder1 = SearchFiles.GetFolder(sRecycleDir)
                dFolderSize = Folder1.Size
                ' RecycleSize is in MB and is converted to bytes; a folder already over quota
                ' gives a negative difference, which the next test leaves out of the total.
                dDiffSizeOtherCam = (SysInfo.RecycleSize * 1024 * 1024) - Folder1.Size
                If dDiffSizeOtherCam > 0 Then
                    dRecycleStillUsed = dRecycleStillUsed + dDiffSizeOtherCam
                End If
            End If
        Next
        ninfo = My.Computer.FileSystem.GetDriveInfo(SysInfo.RecordPath)
        ' AvailableFreeSpace is in bytes; 500 MB is held back before any comparison.
        dVerifyDiskSpace = ninfo.AvailableFreeSpace - 500 * 1024 * 1024

        If dVerifyDiskSpace > dRecycleStillUsed Then
            ' With recycling on, the drive check alone decides the result.
            If CamInfo(iCam).EnableRecycle = True Then
                SearchFiles = Nothing
                Return True
            Else
                sPath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
                If sPath <> "\" Then
                    sIsString = SysInfo.RecordPath & "\"
                Else
                    sIsString = SysInfo.RecordPath
                End If

                sPath = Microsoft.VisualBasic.Mid(sIsString, 1, sIsString.Length - 1)
                If Not My.Computer.FileSystem.DirectoryExists(sPath) Then My.Computer.FileSystem.CreateDirectory(sPath)

                ' The normal-recording subfolder is created here so the camera's tree exists
                ' before it is sized.
                sNormalDir = sPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString & "\NormalRecordingFile"

                If Not My.Computer.FileSystem.DirectoryExists(sNormalDir) Then My.Computer.FileSystem.CreateDirectory(sNormalDir)

                sRecycleDir = sPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString

                If Not My.Computer.FileSystem.DirectoryExists(sNormalDir) Then My.Computer.FileSystem.CreateDirectory(sNormalDir)

                Folder1 = SearchFiles.GetFolder(sRecycleDir)
                dFolderSize = Folder1.Size
                ' A difference below 1 byte means the folder is at or over quota, e.g. 1000 MB
                ' used of 1000 MB gives 0 and returns False.
                dDiffSizeOtherCam = (SysInfo.RecycleSize * 1024 * 1024) - Folder1.Size

                If dDiffSizeOtherCam < 1 Then
                    SearchFiles = Nothing
                    Return False
                Else
                    SearchFiles = Nothing
                    Return True
                End If

            End If

        Else
            SearchFiles = Nothing
            Return False
        End If


    End Function

    ''' <summary>
    ''' Deletes the oldest .avi in NormalRecordingFile, by creation time, while that folder exceeds
    ''' its budget or the whole camera folder exceeds RecycleSize. Returns True when both fit, False
    ''' when fewer than two .avi files remain. Any runtime error stops the camera's recording,
    ''' clears its record flags and returns False.
    ''' </summary>
    Private Function DoRecycle(ByVal iCam As Integer) As Boolean
        ' Any runtime error in the body jumps to errHandler; the normal path leaves through Return
        ' True before reaching it.
        On Error GoTo errHandler
        Dim sPath As String
        Dim sIsString As String
        Dim sNormalDir As String
        Dim sMotionDir As String
        Dim sRecycleDir As String
        Dim SearchFiles As New Scripting.FileSystemObject
        Dim Folder1 As Scripting.Folder
        Dim dNorFolderSize, dMotFolderSize, dMotPlusDiff As Double
        Dim dFolderSize As Double
        Dim objFile As System.IO.FileInfo
        Dim dTSize1 As Date
        Dim dTSize2 As Date
        Dim bOldFileToDelete As String
        Dim iFileCount As Integer
        Dim bMotDiskSpace, bMotFull As Boolean

        sPath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
        If sPath <> "\" Then
            sIsString = SysInfo.RecordPath & "\"
        Else
            sIsString = SysInfo.RecordPath
        End If

        sPath = Microsoft.VisualBasic.Mid(sIsString, 1, sIsString.Length - 1)
        If Not My.Computer.FileSystem.DirectoryExists(sPath) Then My.Computer.FileSystem.CreateDirectory(sPath)

        sNormalDir = sPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString & "\NormalRecordingFile"

        If Not My.Computer.FileSystem.DirectoryExists(sNormalDir) Then My.Computer.FileSystem.CreateDirectory(sNormalDir)

        sMotionDir = sPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString & "\MotionRecordingFile"

        If Not My.Computer.FileSystem.DirectoryExists(sMotionDir) Then My.Computer.FileSystem.CreateDirectory(sMotionDir)

        Folder1 = SearchFiles.GetFolder(sMotionDir)
        dMotFolderSize = Folder1.Size


        sRecycleDir = sPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString

        If Not My.Computer.FileSystem.DirectoryExists(sNormalDir) Then My.Computer.FileSystem.CreateDirectory(sNormalDir)

        Folder1 = Nothing
        Folder1 = SearchFiles.GetFolder(sRecycleDir)
        dNorFolderSize = Folder1.Size
        dFolderSize = (SysInfo.RecycleSize * 1024 * 1024)
        Folder1 = Nothing
        Folder1 = SearchFiles.GetFolder(sMotionDir)
        dMotFolderSize = Folder1.Size
        ' Space motion files still need to reach 500 MB. Example: 200 MB of motion files gives 300
        ' MB. When the folder is already past 500 MB, the next line uses the folder's own size,
        ' e.g. 700 MB instead of -200 MB.
        dMotPlusDiff = 500 * 1024 * 1024 - dMotFolderSize ' make sure motion file still get 500Mb
        If dMotPlusDiff < 0 Then dMotPlusDiff = dMotFolderSize

        ' Budget for the normal folder: quota minus two recording files minus the motion
        ' allowance. Example: 2000 MB quota, FileSize 100 MB and a 300 MB allowance give 1500 MB.
        dFolderSize = (SysInfo.RecycleSize * 1024 * 1024) - (SysInfo.FileSize * 1024 * 1024 * 2) - dMotPlusDiff

        Folder1 = Nothing
        Folder1 = SearchFiles.GetFolder(sMotionDir)
        dMotFolderSize = Folder1.Size
        Folder1 = Nothing
        Folder1 = SearchFiles.GetFolder(sRecycleDir)
        dNorFolderSize = Folder1.Size
        ' Compares the whole host_port folder, normal and motion files together, against the
        ' quota.
        bMotFull = dNorFolderSize > (SysInfo.RecycleSize * 1024 * 1024)
        ' dMotPlusDiff is positive except when the motion folder holds exactly 500 MB, which
        ' leaves only the folder-size test to run the loop.
        bMotDiskSpace = bMotFull And (dMotPlusDiff > 0)

        Folder1 = Nothing
        Folder1 = SearchFiles.GetFolder(sNormalDir)
        ' From here dMotFolderSize holds the size of the normal folder, which the loop compares
        ' against the budget.
        dMotFolderSize = Folder1.Size
        bOldFileToDelete = ""

        While (dMotFolderSize > dFolderSize) Or bMotDiskSpace
            ' Every pass rescans the folder and deletes exactly one file; the budget and motion
            ' allowance stay fixed for the whole call.
            iFileCount = 0
            '-------------------------Delete the oldest file prepare-------------------
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(sNormalDir, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.avi")
                ' The first file found sets the oldest candidate; a later file replaces it only
                ' when created strictly earlier, so ties keep the file enumerated first.
                If iFileCount = 0 Then
                    objFile = My.Computer.FileSystem.GetFileInfo(foundFile)
                    dTSize1 = objFile.CreationTime
                    bOldFileToDelete = foundFile
                Else
                    objFile = My.Computer.FileSystem.GetFileInfo(foundFile)
                    dTSize2 = objFile.CreationTime
                    If dTSize2 < dTSize1 Then
                        bOldFileToDelete = foundFile
                        dTSize1 = dTSize2
                    End If
                End If
                iFileCount = iFileCount + 1
                objFile = My.Computer.FileSystem.GetFileInfo(foundFile)
            Next
            ' With zero or one .avi left and sizes still over, the call gives up without deleting,
            ' so the last file is never removed.
            If iFileCount < 2 Then
                Folder1 = Nothing
                Return False
            End If
            ' After the delete, both the whole-folder and normal-folder sizes are measured again
            ' for the next loop test.
            If My.Computer.FileSystem.FileExists(bOldFileToDelete) Then My.Computer.FileSystem.DeleteFile(bOldFileToDelete)
            Folder1 = Nothing
            Folder1 = SearchFiles.GetFolder(sMotionDir)
            dMotFolderSize = Folder1.Size
            Folder1 = Nothing
            Folder1 = SearchFiles.GetFolder(sRecycleDir)
            dNorFolderSize = Folder1.Size
            bMotFull = dNorFolderSize > (SysInfo.RecycleSize * 1024 * 1024)
            bMotDiskSpace = bMotFull And (dMotPlusDiff > 0)
            Folder1 = Nothing
            Folder1 = SearchFiles.GetFolder(sNormalDir)
            dMotFolderSize = Folder1.Size
        End While


        SearchFiles = Nothing
        Folder1 = Nothing
        Return True
' Reached only through On Error; leaves the camera not recording in both record flags.
errHandler:
        SearchFiles = Nothing
        Folder1 = Nothing
        Cam(iCam).StopRecord()
        CamInfo(iCam).IsRecord = False
        CamInfo(iCam).IsScheduleRecord = False
        Return False
    End Function

    ''' <summary>
    ''' The browse button stays off for alarm type 0 even when the alarm is on, matching
    ''' cboAlarmType_SelectedIndexChanged.
    ''' </summary>
    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        If chkAlarm.Checked = True Then
            cboAlarmType.Enabled = True
            If cboAlarmType.SelectedIndex = 0 Then
                btnAlarmBrowse.Enabled = False
            Else
                btnAlarmBrowse.Enabled = True
            End If
        Else
            cboAlarmType.Enabled = False
            btnAlarmBrowse.Enabled = False
        End If
    End Sub

    Private Sub cboAlarmType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAlarmType.SelectedIndexChanged
        ' if alarm type is soundcard, need to disable play sound button
        If cboAlarmType.SelectedIndex = 0 Then
            btnAlarmBrowse.Enabled = False
        Else
            btnAlarmBrowse.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the motion controls into the selected camera's CamInfo. Alarm type, music file and
    ''' trigger-out are saved only while the alarm box is checked. MotionRecording and SendMail are
    ''' saved either way at the end. WriteCameraProfile runs whenever the combo has items.
    ''' </summary>
    Private Sub btnApplyMotion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyMotion.Click

        If cboCameraOfMotion.Items.Count > 0 Then
            If cboCameraOfMotion.SelectedIndex > -1 And cboCameraOfMotion.SelectedIndex < cboCameraOfMotion.Items.Count Then
                CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).Alarm = chkAlarm.Checked
                If chkAlarm.Checked = True Then
                    CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).AlarmType = cboAlarmType.SelectedIndex
                    CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).MusicFile = lblPlayFileName.Text.Trim
                    CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).MotionRecording = chkMotionRecording.Checked
                    CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).SendMail = chkSendMail.Checked
                    CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).TriggerOut = chkTriggerOut.Checked
                End If
                ' For the active camera, playing music stops when the alarm is turned off or its
                ' type is 0.
                If m_iCamNo(cboCameraOfMotion.SelectedIndex) = SysInfo.ActiveCam Then
                    If CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).Alarm = True Then
                        If CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).AlarmType = 0 Then
                            StopMusicFile(SysInfo.ActiveCam)
                        End If
                    Else
                        StopMusicFile(SysInfo.ActiveCam)

                    End If
                End If

                CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).MotionRecording = chkMotionRecording.Checked
                CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).SendMail = chkSendMail.Checked
            End If
            WriteCameraProfile()
        End If
    End Sub

    ''' <summary>
    ''' Setting chkAlarm.Checked and cboAlarmType.SelectedIndex can raise their own handlers first.
    ''' The lines below then enable the browse button from the alarm flag alone, whatever the alarm
    ''' type.
    ''' </summary>
    Private Sub cboCameraOfMotion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCameraOfMotion.SelectedIndexChanged
        If cboCameraOfMotion.Items.Count > 0 Then
            If (cboCameraOfMotion.SelectedIndex > -1 And cboCameraOfMotion.SelectedIndex < cboCameraOfMotion.Items.Count) Then
                chkAlarm.Checked = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).Alarm
                cboAlarmType.SelectedIndex = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).AlarmType
                lblPlayFileName.Text = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).MusicFile
                If chkAlarm.Checked = True Then

                    cboAlarmType.Enabled = True
                    btnAlarmBrowse.Enabled = True
                Else
                    cboAlarmType.Enabled = False
                    btnAlarmBrowse.Enabled = False
                End If
                chkMotionRecording.Checked = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).MotionRecording
                chkSendMail.Checked = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).SendMail
                chkTriggerOut.Checked = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).TriggerOut
            End If
        End If
    End Sub

    ''' <summary>
    ''' The chosen path goes only into lblPlayFileName; it reaches CamInfo when btnApplyMotion is
    ''' clicked with the alarm checked.
    ''' </summary>
    Private Sub btnAlarmBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlarmBrowse.Click
        OpenFileDialog.FileName = ""
        OpenFileDialog.InitialDirectory = My.Application.Info.DirectoryPath
        OpenFileDialog.Title = "Select a file to play"
        OpenFileDialog.Filter = "Music File(*.wav *.mp3)|*.wav;*.mp3"
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If My.Computer.FileSystem.FileExists(OpenFileDialog.FileName) Then
                lblPlayFileName.Text = OpenFileDialog.FileName

            End If

        End If


    End Sub

    ''' <summary>
    ''' Returns without playing when the file does not exist; otherwise playback goes through
    ''' SearchObj.
    ''' </summary>
    Private Sub PlayMusicFile(ByVal sFile As String, ByVal iCam As Integer)
        Dim cs As New Scripting.FileSystemObject
        If cs.FileExists(sFile) =False then exit Sub
        SearchObj.PlayMusicFile(sFile)

    End Sub
    ''' <summary>
    ''' Waits 50 ms after asking SearchObj to stop.
    ''' </summary>
    Private Sub StopMusicFile(ByVal iCam As Integer)
        SearchObj.StopMusic()
        Sleep(50)

    End Sub

    ''' <summary>
    ''' Copies the mail fields into SysInfo; this handler does not write them to a profile.
    ''' </summary>
    Private Sub btnApplyMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyMail.Click
        SysInfo.MailHost = txtMailHost.Text
        SysInfo.MailFrom = txtMailFrom.Text
        SysInfo.MailTo = txtMailTo.Text
        SysInfo.MailSubject = txtMailSubject.Text
        SysInfo.MailID = txtMailID.Text
        SysInfo.MailPWD = txtMailPWD.Text

    End Sub
    ''' <summary>
    ''' Sets one cell of row iNo, a list position, in lvAllCameraStatus: "IP" is column 0 and Name
    ''' through Motion are subitems 1 to 6. A status value not listed under its id leaves the cell
    ''' unchanged, and "TrigIn" changes nothing.
    ''' </summary>
    Private Sub PutStatusText(ByVal iNo As Integer, ByVal sId As String, ByVal sStatus As String)
        Select Case sId


            Case "IP"
                lvAllCameraStatus.Items(iNo).Text = sStatus
            Case "Name"
                lvAllCameraStatus.Items(iNo).SubItems(1).Text = sStatus
            Case "Location"
                lvAllCameraStatus.Items(iNo).SubItems(2).Text = sStatus
            Case "Link"
                If sStatus = "On" Then lvAllCameraStatus.Items(iNo).SubItems(3).Text = "On-Link"
                If sStatus = "Off" Then lvAllCameraStatus.Items(iNo).SubItems(3).Text = "Off-Link"
                If sStatus = "Conn" Then lvAllCameraStatus.Items(iNo).SubItems(3).Text = "Connect..."
                If sStatus = "Unau" Then lvAllCameraStatus.Items(iNo).SubItems(3).Text = "Unauthorized"
            Case "Record"
                If sStatus = "On" Then lvAllCameraStatus.Items(iNo).SubItems(4).Text = "REC"
                If sStatus = "Off" Then lvAllCameraStatus.Items(iNo).SubItems(4).Text = ""
                If sStatus = "DiskFull" Then lvAllCameraStatus.Items(iNo).SubItems(4).Text = "Disk full"
            Case "Recycle"
                If sStatus = "On" Then lvAllCameraStatus.Items(iNo).SubItems(5).Text = "ON"
                If sStatus = "Off" Then lvAllCameraStatus.Items(iNo).SubItems(5).Text = ""
            Case "Motion"
                If sStatus = "On" Then lvAllCameraStatus.Items(iNo).SubItems(6).Text = "MD"
                If sStatus = "Off" Then lvAllCameraStatus.Items(iNo).SubItems(6).Text = ""
            Case "TrigIn"
        End Select


    End Sub

    ''' <summary>
    ''' Each tmrMDn is one-shot: it disables itself, then calls CamStopRecord for camera n, 0 to 15,
    ''' with the same other arguments.
    ''' </summary>
    Private Sub tmrMD0_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD0.Tick
        tmrMD0.Enabled = False
        CamStopRecord(0, 2, 0, 0)
    End Sub

    Private Sub tmrMD1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD1.Tick
        tmrMD1.Enabled = False
        CamStopRecord(1, 2, 0, 0)
    End Sub

    Private Sub tmrMD2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD2.Tick
        tmrMD2.Enabled = False
        CamStopRecord(2, 2, 0, 0)
    End Sub

    Private Sub tmrMD3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD3.Tick
        tmrMD3.Enabled = False
        CamStopRecord(3, 2, 0, 0)
    End Sub

    Private Sub tmrMD4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD4.Tick
        tmrMD4.Enabled = False
        CamStopRecord(4, 2, 0, 0)
    End Sub

    Private Sub tmrMD5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD5.Tick
        tmrMD5.Enabled = False
        CamStopRecord(5, 2, 0, 0)
    End Sub

    Private Sub tmrMD6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD6.Tick
        tmrMD6.Enabled = False
        CamStopRecord(6, 2, 0, 0)
    End Sub

    Private Sub tmrMD7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD7.Tick
        tmrMD7.Enabled = False
        CamStopRecord(7, 2, 0, 0)
    End Sub

    Private Sub tmrMD8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD8.Tick
        tmrMD8.Enabled = False
        CamStopRecord(8, 2, 0, 0)
    End Sub

    Private Sub tmrMD9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD9.Tick
        tmrMD9.Enabled = False
        CamStopRecord(9, 2, 0, 0)
    End Sub

    Private Sub tmrMD10_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD10.Tick
        tmrMD10.Enabled = False
        CamStopRecord(10, 2, 0, 0)
    End Sub

    Private Sub tmrMD11_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD11.Tick
        tmrMD11.Enabled = False
        CamStopRecord(11, 2, 0, 0)
    End Sub

    Private Sub tmrMD12_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD12.Tick
        tmrMD12.Enabled = False
        CamStopRecord(12, 2, 0, 0)
    End Sub

    Private Sub tmrMD13_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD13.Tick
        tmrMD13.Enabled = False
        CamStopRecord(13, 2, 0, 0)
    End Sub

    Private Sub tmrMD14_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD14.Tick
        tmrMD14.Enabled = False
        CamStopRecord(14, 2, 0, 0)
    End Sub

    Private Sub tmrMD15_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMD15.Tick
        tmrMD15.Enabled = False
        CamStopRecord(15, 2, 0, 0)
    End Sub

    ''' <summary>
    ''' Clears the "MD" cell once more than 5 seconds have passed since MotionTextTime, and stops
    ''' music when that camera is active. IsShowMotionText is not reset here, so the same row is
    ''' cleared again on each later tick.
    ''' </summary>
    Private Sub tmrMotionText_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMotionText.Tick
        Dim i As Integer
        Dim dTime As Date
        Dim iDiff As Integer
        For i = 0 To SysInfo.CamCount - 1
            If CamInfo(m_iCamNo(i)).IsShowMotionText = True Then
                dTime = Now
                iDiff = DateDiff(DateInterval.Second, CamInfo(m_iCamNo(i)).MotionTextTime, dTime)

                If iDiff > 5 Then

                    PutStatusText(i, "Motion", "Off")
                    ' ActiveCam is compared with the camera index m_iCamNo(i), while StopMusicFile
                    ' receives the list position i.
                    If SysInfo.ActiveCam = m_iCamNo(i) Then StopMusicFile(i)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Tab 0 lists the selected camera's date ranges from flat arrays holding MAX_NUMBER_OF_DATES
    ''' slots per camera. Any other tab loads 48 day-schedule checks from m_bDaysSch, which holds
    ''' 336 entries (7 × 48) per camera. Example: camera 2, row 5 reads index 2 × 336 + 5 = 677.
    ''' Only the first 48 entries are read, and tabDaysSchedule is reset to its first page.
    ''' </summary>
    Private Sub tabSchedule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabSchedule.SelectedIndexChanged
        Dim j As Integer
        Dim iType As Integer
        iType = cboSchedule.SelectedIndex
        If tabSchedule.SelectedIndex = 0 Then
            If iType > -1 Then
                lvDatesSchedule.Items.Clear()
                If m_iTotalDatesSch(m_iCamNo(iType)) > 0 Then

                    For j = 0 To m_iTotalDatesSch(m_iCamNo(iType)) - 1
                        ' Row numbers start at 1, while j indexes the camera's date slots from 0.
                        lvDatesSchedule.Items.Add(Trim(j + 1))
                        lvDatesSchedule.Items(lvDatesSchedule.Items.Count - 1).SubItems.Add(m_dStartDate(j + MAX_NUMBER_OF_DATES * m_iCamNo(cboSchedule.SelectedIndex)).ToString)
                        lvDatesSchedule.Items(lvDatesSchedule.Items.Count - 1).SubItems.Add(m_dStopDate(j + MAX_NUMBER_OF_DATES * m_iCamNo(cboSchedule.SelectedIndex)).ToString)
                    Next

                End If
            End If
        ElseIf iType > -1 Then
            For j = 0 To 47
                tabDaysSchedule.SelectedIndex = 0
                lvDaysSchedule.Items(j).Checked = m_bDaysSch(m_iCamNo(iType) * 336 + j)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Copies the 48 visible day-schedule checks into m_bTmpDays, which btnPasteTemp_Click later
    ''' restores; the list must hold at least 48 rows.
    ''' </summary>
    Private Sub btnFetchTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFetchTemp.Click
        Dim i As Integer
        If SysInfo.CamCount > 0 And lvDaysSchedule.Items.Count > 0 Then
            For i = 0 To 47
                m_bTmpDays(i) = lvDaysSchedule.Items(i).Checked
            Next
        End If

    End Sub

    ''' <summary>
    ''' Restores the 48 checks last stored by btnFetchTemp_Click; m_bDaysSch is not changed here.
    ''' </summary>
    Private Sub btnPasteTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasteTemp.Click
        Dim i As Integer
        If SysInfo.CamCount > 0 And lvDaysSchedule.Items.Count > 0 Then
            For i = 0 To 47
                lvDaysSchedule.Items(i).Checked = m_bTmpDays(i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Unchecks all 48 visible rows; m_bTmpDays keeps its copied values.
    ''' </summary>
    Private Sub btnClearTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearTemp.Click
        Dim i As Integer
        If SysInfo.CamCount > 0 And lvDaysSchedule.Items.Count > 0 Then
            For i = 0 To 47
                lvDaysSchedule.Items(i).Checked = False
            Next
        End If
    End Sub


End Class
End Namespace
