' Keeps each camera's recording folders under a size limit and drives the motion-alarm, mail,
' status-list and schedule panels of the main form. DoRecycle measures the camera's folders with
' the Scripting FileSystemObject. It then deletes the oldest .avi files in the normal-recording
' folder until the totals fall under limits derived from SysInfo. The motion panel handlers move
' settings both ways between the controls and CamInfo, translating the combo position to a camera
' slot through m_iCamNo. Sixteen one-shot tmrMD timers end motion recordings via CamStopRecord,
' tmrMotionText clears the Motion column that PutStatusText writes, and the schedule handlers read
' flat per-camera arrays laid out by fixed strides.
Imports RENSANOR.SearchDeviceLib
Imports RENSANOR.SearchDeviceLib.SearchDevice
Imports RENSANOR.ACTIVESKINLib
Imports System.Runtime.InteropServices
Imports Scripting
Imports System.Net.Dns
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.IO
Imports System.Security.Permissions
Imports System.Security.AccessControl

Imports System.Data.OleDb
Imports System.Threading.Timer
Imports RENSANOR

Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the normal-recording folder of camera iCam is under its limit, deleting
    ''' files if needed. Returns False when fewer than two .avi files remain to choose from, or when
    ''' any step raises an error; on error it also stops that camera's recording and clears its
    ''' IsRecord and IsScheduleRecord flags.
    ''' </summary>
    Private Function DoRecycle(ByVal iCam As Integer) As Boolean
        ' Any exception jumps to GotErr, including Substring on an empty RecordPath or a folder
        ' that cannot be created or read.
        On Error GoTo GotErr
        Dim fs As New FileSystemObject 'FileSystemObject class 
        Dim f As Folder
        Dim tmpFreeSize, iRecordingSize, iScheduleRecordingSize As Double
        Dim minTime As Date, aviFileInfo As FileInfo
        Dim iFileCount As Integer
        Dim allAVIFileName, tmpRecycleFullFile As String
        Dim dRecyclePath As Double
        Dim bRecycleFull, bRecycleManual As Boolean
        Dim sAudioInFolder, sNormalRecordingFolder, sMotionRecordingFolder As String
        Dim iRecordingSizeClip As Double

        Dim tmpRecPath As String
        Dim RecPath As String
        Dim tmpRecordPath As String
        ' Makes the root end in a backslash; e.g. both "D:\Rec" and "D:\Rec\" give RecPath
        ' "D:\Rec\".
        tmpRecPath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
        If tmpRecPath <> "\" Then
            RecPath = SysInfo.RecordPath & "\"
        Else
            RecPath = SysInfo.RecordPath
        End If
        ' Strips that trailing backslash again, giving "D:\Rec" in both cases, so each later join
        ' adds exactly one separator.
        tmpRecordPath = Mid(RecPath, 1, RecPath.Length - 1)

        If Not My.Computer.FileSystem.DirectoryExists(tmpRecordPath) Then
            My.Computer.FileSystem.CreateDirectory(tmpRecordPath)    'make the directory
        End If

        ' Each camera has its own host_port folder under the root, holding NormalRecordingFile and
        ' MotionRecordingFile subfolders. They are created up front so the GetFolder calls below
        ' find them.
        sNormalRecordingFolder = tmpRecordPath & "\" & _
            Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString & _
            "\NormalRecordingFile"
        If Not My.Computer.FileSystem.DirectoryExists(sNormalRecordingFolder) Then
            My.Computer.FileSystem.CreateDirectory(sNormalRecordingFolder)
        End If

        sMotionRecordingFolder = tmpRecordPath & "\" & _
            Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString & _
            "\MotionRecordingFile"
        If Not My.Computer.FileSystem.DirectoryExists(sMotionRecordingFolder) Then
            My.Computer.FileSystem.CreateDirectory(sMotionRecordingFolder)
        End If

        f = fs.GetFolder(sMotionRecordingFolder)
        iRecordingSizeClip = f.Size

        ' This is the camera folder itself. Its Size covers both subfolders plus anything stored
        ' directly in it, and it is what the overall quota in bRecycleFull is tested against.
        sAudioInFolder = tmpRecordPath & "\" & _
            Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString

        If Not My.Computer.FileSystem.DirectoryExists(sNormalRecordingFolder) Then
            My.Computer.FileSystem.CreateDirectory(sNormalRecordingFolder)
        End If

        f = Nothing
        f = fs.GetFolder(sAudioInFolder)
        iScheduleRecordingSize = f.Size
        ' SysInfo.RecycleSize is treated as megabytes and converted to bytes; this value is
        ' replaced before it is used.
        dRecyclePath = SysInfo.RecycleSize * 1024 * 1024

        f = Nothing
        f = fs.GetFolder(sMotionRecordingFolder)
        iRecordingSizeClip = f.Size
        ' This is the room left in a 524288000-byte (500 × 1024 × 1024) allowance for motion
        ' clips. When the clips exceed it, the clip size itself is used instead, so tmpFreeSize is
        ' never negative afterwards.
        tmpFreeSize = 524288000 - iRecordingSizeClip
        If tmpFreeSize < 0 Then     '總媒體庫不足
            tmpFreeSize = iRecordingSizeClip    '以事件為單位刪除
        End If

        ' Byte threshold for the normal folder: quota, minus two files of SysInfo.FileSize MB,
        ' minus tmpFreeSize. Example: RecycleSize 2000, FileSize 100 and clips of 200 MB give
        ' tmpFreeSize 314572800 and a threshold of 2097152000 - 209715200 - 314572800 = 1572864000
        ' bytes. Clips of 600 MB give tmpFreeSize 629145600 and a threshold of 1258291200. A small
        ' quota can make it negative, so deletion runs until the file-count check ends it.
        dRecyclePath = SysInfo.RecycleSize * 1024 * 1024 - _
                SysInfo.FileSize * 1024 * 1024 * 2 - tmpFreeSize

        f = Nothing
        f = fs.GetFolder(sMotionRecordingFolder)
        iRecordingSizeClip = f.Size

        f = Nothing
        f = fs.GetFolder(sAudioInFolder)
        iScheduleRecordingSize = f.Size
        ' bRecycleManual stays true while the whole camera folder exceeds RecycleSize MB, since
        ' tmpFreeSize is zero only when the clips are exactly 524288000 bytes.
        bRecycleFull = iScheduleRecordingSize > SysInfo.RecycleSize * 1024 * 1024
        bRecycleManual = bRecycleFull And tmpFreeSize > 0
        f = Nothing
        f = fs.GetFolder(sNormalRecordingFolder)
        iRecordingSize = f.Size

        tmpRecycleFullFile = ""
        ' Sizes are re-read after every deletion, while tmpFreeSize and dRecyclePath stay fixed
        ' for the whole call. The loop ends only when the normal folder is under the threshold and
        ' the camera folder is within its quota.
        Do While iRecordingSize > dRecyclePath Or bRecycleManual
            'retrieve file & delete file
            iFileCount = 0
            ' Scans only the top level of the normal folder for .avi files and keeps the one with
            ' the earliest CreationTime. On ties the first one listed wins, because the comparison
            ' is strict.
            For Each allAVIFileName In My.Computer.FileSystem.GetFiles( _
               sNormalRecordingFolder, FileIO.SearchOption.SearchTopLevelOnly, "*.avi")

                If iFileCount = 0 Then
                    aviFileInfo = My.Computer.FileSystem.GetFileInfo(allAVIFileName)
                    minTime = aviFileInfo.CreationTime
                    tmpRecycleFullFile = allAVIFileName
                Else
                    aviFileInfo = My.Computer.FileSystem.GetFileInfo(allAVIFileName)
                    If aviFileInfo.CreationTime < minTime Then
                        minTime = aviFileInfo.CreationTime
                        tmpRecycleFullFile = allAVIFileName
                    End If
                End If
                iFileCount = iFileCount + 1
                aviFileInfo = My.Computer.FileSystem.GetFileInfo(allAVIFileName)
            Next allAVIFileName
            ' With zero or one file left nothing is deleted and False is returned, so a last
            ' single file is never removed and the loop cannot spin on an empty folder.
            If iFileCount < 2 Then
                f = Nothing
                Return False
            End If

            ' The existence check covers a file that vanished between the scan and the delete.
            If My.Computer.FileSystem.FileExists(tmpRecycleFullFile) Then
                My.Computer.FileSystem.DeleteFile(tmpRecycleFullFile)
            End If

            f = Nothing
            f = fs.GetFolder(sMotionRecordingFolder)
            iRecordingSizeClip = f.Size

            f = Nothing
            f = fs.GetFolder(sAudioInFolder)
            iScheduleRecordingSize = f.Size
            bRecycleFull = iScheduleRecordingSize > SysInfo.RecycleSize * 1024 * 1024
            bRecycleManual = bRecycleFull And tmpFreeSize > 0
            f = Nothing
            f = fs.GetFolder(sNormalRecordingFolder)
            iRecordingSize = f.Size
        Loop

        fs = Nothing    'remove FileSystemObject
        f = Nothing     'remove folder
        Return True

' The error path releases both objects, stops camera iCam recording and clears both recording
' flags, so the caller gets False with the camera marked as not recording.
GotErr:

        fs = Nothing    'remove FileSystemObject
        f = Nothing     'remove folder
        Cam(iCam).StopRecord()
        CamInfo(iCam).IsRecord = False
        CamInfo(iCam).IsScheduleRecord = False
        DoRecycle = False
    End Function
    ''' <summary>
    ''' The alarm type and browse button follow the alarm checkbox. Browsing is enabled only for an
    ''' alarm type other than index 0, the type for which btnApplyMotion_Click stops music.
    ''' </summary>
    Private Sub chkAlarm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If chkAlarm.Checked Then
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
    ''' <summary>
    ''' Same rule as the checkbox handler: index 0 disables browsing for a file.
    ''' </summary>
    Private Sub cboAlarmType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If cboAlarmType.SelectedIndex = 0 Then
            btnAlarmBrowse.Enabled = False
        Else
            btnAlarmBrowse.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Copies the motion panel into CamInfo for the camera chosen in cboCameraOfMotion, mapped to a
    ''' camera slot through m_iCamNo. It then calls WriteCameraSettingFile, which runs whenever the
    ''' combo has items, even if no valid entry is selected.
    ''' </summary>
    Private Sub btnApplyMotion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim iSet As Integer
        Dim iCam As Object
        Dim bl As Boolean

        bl = cboCameraOfMotion.Items.Count > 0
        If bl Then
            bl = cboCameraOfMotion.SelectedIndex > -1 And cboCameraOfMotion.SelectedIndex < cboCameraOfMotion.Items.Count
            If bl Then
                ' AlarmType and MusicFile are stored only while the alarm is checked; unchecking
                ' keeps their previous values.
                CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).Alarm = chkAlarm.Checked
                bl = chkAlarm.Checked
                If bl Then
                    CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).AlarmType = cboAlarmType.SelectedIndex
                    CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).MusicFile = lblPlayFileName.Text.Trim
                End If
                ' For the live camera, music stops when the alarm is turned off or set to type 0.
                bl = m_iCamNo(cboCameraOfMotion.SelectedIndex) = SysInfo.ActiveCam
                If bl Then
                    bl = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).Alarm
                    If bl Then
                        bl = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).AlarmType = 0
                        If bl Then StopMusicFile(SysInfo.ActiveCam)
                    Else
                        StopMusicFile(SysInfo.ActiveCam)
                    End If
                End If

                CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).MotionRecording = chkMotionRecording.Checked
                CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).SendMail = chkSendMail.Checked
                CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).MotionTriggerOut = chkTriggerOut.Checked
                ' Index 0 is never written, so choosing it keeps the stored interval.
                bl = cboTriggerOutSec.SelectedIndex > 0
                If bl Then
                    CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).TriggerOutInterval = cboTriggerOutSec.SelectedIndex
                End If

                ' The timer interval in milliseconds is (index + 1) × 1000; e.g. stored index 4
                ' gives 5000 ms and index 19 gives 20000 ms.
                iSet = (CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).TriggerOutInterval + 1) * 1000
                iCam = m_iCamNo(cboCameraOfMotion.SelectedIndex)

                ' There is one tmrTrigOut timer for each camera slot from 0 to 15; any other slot
                ' gets no timer update.
                bl = iCam = 0
                If bl Then
                    tmrTrigOut0.Interval = iSet
                Else
                    bl = iCam = 1
                    If bl Then
                        tmrTrigOut1.Interval = iSet
                    Else
                        bl = iCam = 2
                        If bl Then
                            tmrTrigOut2.Interval = iSet
                        Else
                            bl = iCam = 3
                            If bl Then
                                tmrTrigOut3.Interval = iSet
                            Else
                                bl = iCam = 4
                                If bl Then
                                    tmrTrigOut4.Interval = iSet
                                Else
                                    bl = iCam = 5
                                    If bl Then
                                        tmrTrigOut5.Interval = iSet
                                    Else
                                        bl = iCam = 6
                                        If bl Then
                                            tmrTrigOut6.Interval = iSet
                                        Else
                                            bl = iCam = 7
                                            If bl Then
                                                tmrTrigOut7.Interval = iSet
                                            Else
                                                bl = iCam = 8
                                                If bl Then
                                                    tmrTrigOut8.Interval = iSet
                                                Else
                                                    bl = iCam = 9
                                                    If bl Then
                                                        tmrTrigOut9.Interval = iSet
                                                    Else
                                                        bl = iCam = 10
                                                        If bl Then
                                                            tmrTrigOut10.Interval = iSet
                                                        Else
                                                            bl = iCam = 11
                                                            If bl Then
                                                                tmrTrigOut11.Interval = iSet
                                                            Else
                                                                bl = iCam = 12
                                                                If bl Then
                                                                    tmrTrigOut12.Interval = iSet
                                                                Else
                                                                    bl = iCam = 13
                                                                    If bl Then
                                                                        tmrTrigOut13.Interval = iSet
                                                                    Else
                                                                        bl = iCam = 14
                                                                        If bl Then
                                                                            tmrTrigOut14.Interval = iSet
                                                                        Else
                                                                            bl = iCam = 15
                                                                            If bl Then tmrTrigOut15.Interval = iSet
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            WriteCameraSettingFile()
        End If
    End Sub
    ''' <summary>
    ''' Loads the selected camera's stored settings into the motion panel, the reverse of
    ''' btnApplyMotion_Click.
    ''' </summary>
    Private Sub cboCameraOfMotion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bl As Boolean

        If cboCameraOfMotion.Items.Count > 0 Then
            bl = cboCameraOfMotion.SelectedIndex > -1 And _
                cboCameraOfMotion.SelectedIndex < cboCameraOfMotion.Items.Count
            If bl Then
                chkAlarm.Checked = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).Alarm
                ' The stored AlarmType must be a valid index of cboAlarmType, or the assignment
                ' raises an exception.
                cboAlarmType.SelectedIndex = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).AlarmType
                lblPlayFileName.Text = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).MusicFile
                bl = chkAlarm.Checked
                If bl Then
                    cboAlarmType.Enabled = True
                    btnAlarmBrowse.Enabled = True
                Else
                    cboAlarmType.Enabled = False
                    btnAlarmBrowse.Enabled = False
                End If

                chkMotionRecording.Checked = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).MotionRecording
                chkSendMail.Checked = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).SendMail
                ' Trigger-out controls are usable only for cameras with SupportTriggerOut.
                ' Otherwise they are cleared and disabled, so a later apply stores
                ' MotionTriggerOut as False and leaves the interval unchanged.
                bl = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).SupportTriggerOut
                If bl Then
                    chkTriggerOut.Enabled = True
                    cboTriggerOutSec.Enabled = True
                    chkTriggerOut.Checked = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).MotionTriggerOut
                    ' A stored interval outside 0 to 59 falls back to index 19; e.g. 75 shows as
                    ' 19, which an apply would turn into 20000 ms.
                    bl = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).TriggerOutInterval > -1 And _
                           CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).TriggerOutInterval < 60
                    If bl Then
                        cboTriggerOutSec.SelectedIndex = CamInfo(m_iCamNo(cboCameraOfMotion.SelectedIndex)).TriggerOutInterval
                    Else
                        cboTriggerOutSec.SelectedIndex = 19
                    End If
                Else
                    chkTriggerOut.Checked = False
                    chkTriggerOut.Enabled = False
                    cboTriggerOutSec.SelectedIndex = -1
                    cboTriggerOutSec.Enabled = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cancelling, or picking a path that does not exist, leaves the label unchanged. The label
    ''' text is what btnApplyMotion_Click stores as MusicFile.
    ''' </summary>
    Private Sub btnAlarmBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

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
    ''' Plays sFile through the shared SearchObj only when the file exists, and silently skips a
    ''' missing one. iCam does not change which player is used.
    ''' </summary>
    Private Sub PlayMusicFile(ByVal sFile As String, ByVal iCam As Integer)
        Dim fs As New FileSystemObject

        If fs.FileExists(sFile) Then
            SearchObj.PlayMusicFile(sFile)
        End If
    End Sub
    ''' <summary>
    ''' Stops the single SearchObj player, whichever camera started it, then calls Sleep(50) before
    ''' returning.
    ''' </summary>
    Private Sub StopMusicFile(ByVal iCam As Integer)
        SearchObj.StopMusic()
        Sleep(50)
    End Sub
    ''' <summary>
    ''' Copies the mail fields into SysInfo exactly as typed, with no trimming or checks.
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
    ''' Writes one cell of row iNo in the all-camera status list. By sId the column is: IP the item
    ''' text, Name 1, Location 2, Link 3, Record 4, Recycle 5, Motion 6, TrigIn 7. Out-of-range
    ''' rows, unknown sId values and unmatched sStatus words change nothing.
    ''' </summary>
    Private Sub PutStatusText(ByVal iNo As Integer, ByVal sId As String, ByVal sStatus As String)
        If iNo + 1 > lvAllCameraStatus.Items.Count Or iNo < 0 Then
            Exit Sub
        End If
        Select Case sId
            Case "IP"
                lvAllCameraStatus.Items.Item(iNo).Text() = sStatus
            Case "Name"
                lvAllCameraStatus.Items.Item(iNo).SubItems(1).Text = sStatus
            Case "Location"
                lvAllCameraStatus.Items.Item(iNo).SubItems(2).Text = sStatus
            ' Link words map to m_sStatusString entries as Conn 0, On 1, Off 2 and Unau 3.
            Case "Link"
                If sStatus = "On" Then
                    lvAllCameraStatus.Items.Item(iNo).SubItems(3).Text = m_sStatusString(1)
                End If
                If sStatus = "Off" Then
                    lvAllCameraStatus.Items.Item(iNo).SubItems(3).Text = m_sStatusString(2)
                End If
                If sStatus = "Conn" Then
                    lvAllCameraStatus.Items.Item(iNo).SubItems(3).Text = m_sStatusString(0)
                End If
                If sStatus = "Unau" Then
                    lvAllCameraStatus.Items.Item(iNo).SubItems(3).Text = m_sStatusString(3)
                End If
            ' For Record, Recycle and Motion, Off blanks the cell instead of showing a status
            ' string.
            Case "Record"
                If sStatus = "On" Then
                    lvAllCameraStatus.Items.Item(iNo).SubItems(4).Text = m_sStatusString(4)
                End If
                If sStatus = "Off" Then
                    lvAllCameraStatus.Items.Item(iNo).SubItems(4).Text = ""
                End If
                If sStatus = "DiskFull" Then
                    lvAllCameraStatus.Items.Item(iNo).SubItems(4).Text = m_sStatusString(5)
                End If
            Case "Recycle"
                If sStatus = "On" Then
                    lvAllCameraStatus.Items.Item(iNo).SubItems(5).Text = m_sStatusString(7)
                End If
                If sStatus = "Off" Then
                    lvAllCameraStatus.Items.Item(iNo).SubItems(5).Text = ""
                End If
            Case "Motion"
                If sStatus = "On" Then
                    lvAllCameraStatus.Items.Item(iNo).SubItems(6).Text = m_sStatusString(6)
                End If
                If sStatus = "Off" Then
                    lvAllCameraStatus.Items.Item(iNo).SubItems(6).Text = ""
                End If
            ' Trigger-in state is written only when the camera mapped from row iNo through
            ' m_iCamNo supports it; otherwise the cell keeps its text.
            Case "TrigIn"
                If CamInfo(m_iCamNo(iNo)).SupportTriggerIn Then
                    If sStatus = "NA" Then
                        lvAllCameraStatus.Items.Item(iNo).SubItems(7).Text = m_sStatusString(8)
                    End If
                    If sStatus = "High" Then
                        lvAllCameraStatus.Items.Item(iNo).SubItems(7).Text = m_sStatusString(9)
                    End If
                    If sStatus = "Low" Then
                        lvAllCameraStatus.Items.Item(iNo).SubItems(7).Text = m_sStatusString(10)
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' One-shot: the timer disables itself before calling CamStopRecord for camera 0, so each
    ''' arming ends recording once. The other fifteen tmrMD handlers do the same for their own
    ''' index.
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
    ''' On every tick, each configured row with motion text showing has its Motion column cleared
    ''' once more than 5 seconds have passed since MotionTextTime. E.g. text set at 10:00:00 is
    ''' cleared from 10:00:06, not at exactly 5 seconds.
    ''' </summary>
    Private Sub tmrMotionText_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMotionText.Tick
        Dim i, dt As Integer
        Dim now1 As Date

        For i = 0 To SysInfo.CamCount - 1
            If CamInfo(m_iCamNo(i)).IsShowMotionText Then
                now1 = Now()
                dt = DateDiff(DateInterval.Second, CamInfo(m_iCamNo(i)).MotionTextTime, now1)
                If dt > 5 Then
                    PutStatusText(i, "Motion", "Off")
                    ' Music is stopped only when row i is the active camera.
                    If SysInfo.ActiveCam = i Then
                        StopMusicFile(i)
                    End If
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Refills the schedule view for the camera chosen in cboSchedule: tab 0 lists date ranges, and
    ''' any other tab loads the day grid.
    ''' </summary>
    Private Sub tabSchedule_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim idx1, i As Integer
        idx1 = cboSchedule.SelectedIndex
        If tabSchedule.SelectedIndex = 0 Then
            If idx1 > -1 Then
                lvDatesSchedule.Items.Clear()
                ' Date ranges sit in flat arrays with five slots per camera, so entry i of camera
                ' c is at i + 5 × c; e.g. camera 2, entry 0 is slot 10. Rows are numbered from 1.
                If m_iTotalDatesSch(m_iCamNo(idx1)) > 0 Then
                    For i = 0 To m_iTotalDatesSch(m_iCamNo(idx1)) - 1
                        lvDatesSchedule.Items.Add(Trim(i + 1))
                        lvDatesSchedule.Items.Item(lvDatesSchedule.Items.Count - 1).SubItems.Add( _
                           m_dStartDate(i + 5 * m_iCamNo(cboSchedule.SelectedIndex)).ToString())
                        lvDatesSchedule.Items.Item(lvDatesSchedule.Items.Count - 1).SubItems.Add( _
                           m_dStopDate(i + 5 * m_iCamNo(cboSchedule.SelectedIndex)).ToString())
                    Next i
                End If
            End If
        Else
            If idx1 > -1 Then
                ' m_bDaysSch holds 48 × 7 = 336 flags per camera. This loads the first 48, the day
                ' at offset 0, and switches tabDaysSchedule to its first tab to match; camera 1
                ' reads flags 336 to 383.
                For i = 0 To 47
                    tabDaysSchedule.SelectedIndex = 0
                    lvDaysSchedule.Items(i).Checked = m_bDaysSch(m_iCamNo(idx1) * 48 * 7 + i)
                Next i
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the 48 checkbox states of the day list into m_bTmpDays so btnPasteTemp_Click can
    ''' apply them to whatever the list shows later. It assumes the list has at least 48 rows; a
    ''' shorter non-empty list raises an exception.
    ''' </summary>
    Private Sub btnFetchTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        If SysInfo.CamCount > 0 And lvDaysSchedule.Items.Count > 0 Then
            For i = 0 To 47
                m_bTmpDays(i) = lvDaysSchedule.Items(i).Checked
            Next
        End If
    End Sub
    ''' <summary>
    ''' Writes the buffered 48 states back into the list only; m_bDaysSch is not updated by this
    ''' handler.
    ''' </summary>
    Private Sub btnPasteTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        If SysInfo.CamCount > 0 And lvDaysSchedule.Items.Count > 0 Then
            For i = 0 To 47
                lvDaysSchedule.Items(i).Checked = m_bTmpDays(i)
            Next
        End If
    End Sub

End Class
End Namespace
