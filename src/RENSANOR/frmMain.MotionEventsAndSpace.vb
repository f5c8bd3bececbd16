' Routes motion-detection events from camera controls into one shared handler, and measures how
' much recording space each camera has left. HandleMotionEvent reads and updates the per-camera
' CamInfo records, the SysInfo settings and the Cam controls. It can pulse a trigger output, sound
' an alarm, save a mail snapshot, update status text, and start or stop recording. The space
' functions build each camera's folder as RecordPath\host_port and size it with the Scripting
' FileSystemObject. They compare that size with SysInfo.RecycleSize megabytes, or half of it for
' the motion sub-folder, and can also weigh it against the drive's free space.
Option Strict Off
Option Explicit On
Imports AxULVIEWACTIVEXLib
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Array
Imports Microsoft.Win32
Imports Scripting
Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Motion Dect"

    ''' <summary>
    ''' Each MotionDetectEvent handler passes its own fixed camera index and the event's two
    ''' parameters straight to HandleMotionEvent.
    ''' </summary>
    Private Sub Cam5_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam5.MotionDetectEvent
        HandleMotionEvent(5, e.param1, e.param2)
    End Sub

    Private Sub Cam6_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam6.MotionDetectEvent
        HandleMotionEvent(6, e.param1, e.param2)
    End Sub

    Private Sub Cam7_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam7.MotionDetectEvent
        HandleMotionEvent(7, e.param1, e.param2)
    End Sub

    Private Sub Cam8_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam8.MotionDetectEvent
        HandleMotionEvent(8, e.param1, e.param2)
    End Sub

    Private Sub Cam9_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam9.MotionDetectEvent
        HandleMotionEvent(9, e.param1, e.param2)
    End Sub

    Private Sub Cam10_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam10.MotionDetectEvent
        HandleMotionEvent(10, e.param1, e.param2)
    End Sub

    Private Sub Cam11_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam11.MotionDetectEvent
        HandleMotionEvent(11, e.param1, e.param2)
    End Sub

    Private Sub Cam12_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam12.MotionDetectEvent
        HandleMotionEvent(12, e.param1, e.param2)
    End Sub

    Private Sub Cam13_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam13.MotionDetectEvent
        HandleMotionEvent(13, e.param1, e.param2)
    End Sub

    Private Sub Cam14_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam14.MotionDetectEvent
        HandleMotionEvent(14, e.param1, e.param2)
    End Sub

    Private Sub Cam15_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam15.MotionDetectEvent
        HandleMotionEvent(15, e.param1, e.param2)
    End Sub
    ''' <summary>
    ''' Reacts to a record-file change for one camera; cameras whose IsAssign is False are ignored.
    ''' A param of 0 restarts recording only if space remains, and a param of 1 only refreshes the
    ''' status text. Any other value does nothing.
    ''' </summary>
    Private Sub HandleChangeFile(ByVal iCam As Integer, ByVal iParam As Integer)
        Dim HasSpace, bRecycle As Boolean
        HasSpace = False
        If CamInfo(iCam).IsAssign = True Then
            If iParam = 0 Then
                ' With recycling enabled, the Boolean returned by DoRecycle alone decides whether
                ' recording restarts, and the folder size is not checked here.
                bRecycle = CamInfo(iCam).EnableRecycle
                If bRecycle = True Then
                    HasSpace = DoRecycle(iCam)
                    If HasSpace = True Then
                        Cam(iCam).StartRecord()
                    Else
                        PutStatusText(CamInfo(iCam).Index, "Record", "DiskFull")
                        ' Clearing both flags also means the space check in HandleMotionEvent,
                        ' which runs only while one of them is True, skips this camera afterwards.
                        CamInfo(iCam).IsRecord = False : CamInfo(iCam).IsScheduleRecord = False
                        ' Only the active camera's record button reflects its state, so the image
                        ' is reset only when this camera is the one shown.
                        If SysInfo.ActiveCam = iCam Then
                            Me.cmdRecord.Image = My.Resources.Resources._002_a
                        End If
                    End If
                Else
                    ' CheckOneCameraFolderSpace returns the bytes left under the limit. With
                    ' RecycleSize 100 and about 90 MB used, it returns roughly 10 MB, which is
                    ' above zero, so recording restarts.
                    If CheckOneCameraFolderSpace(iCam) > 0 Then
                        Cam(iCam).StartRecord()
                    Else
                        PutStatusText(CamInfo(iCam).Index, "Record", "DiskFull")
                        CamInfo(iCam).IsRecord = False : CamInfo(iCam).IsScheduleRecord = False
                        If SysInfo.ActiveCam = iCam Then
                            Me.cmdRecord.Image = My.Resources.Resources._002_a
                        End If
                    End If
                End If
            ElseIf iParam = 1 Then
                ' Record and Recycle are shown Off only when none of the manual, schedule or
                ' motion recording flags remains set.
                If CamInfo(iCam).IsRecord = False And CamInfo(iCam).IsScheduleRecord = False And CamInfo(iCam).IsMotionRecord = False Then
                    PutStatusText(CamInfo(iCam).Index, "Record", "Off")
                    PutStatusText(CamInfo(iCam).Index, "Recycle", "Off")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles one motion event for camera iCam, where p1 and p2 are the event's raw parameters.
    ''' The trigger output, status text and recording logic run on every event, while the alarm and
    ''' mail steps need p1 or p2 to be positive. Cases 0 to 15 in the Select blocks map iCam to that
    ''' camera's own timers, so other indexes skip the timer steps.
    ''' </summary>
    Private Sub HandleMotionEvent(ByVal iCam As Integer, ByVal p1 As Integer, ByVal p2 As Integer)
        Dim UnuseString As String
        ' Events that arrive while m_bClose is set are dropped before any camera state is touched.
        If Me.m_bClose Then Exit Sub
        ' Each tmrTrigOut timer works as a latch. The GPIO high command is sent only when that
        ' camera's timer is not already running, so repeated events during its interval do not
        ' resend it.
        If CamInfo(iCam).SupportTriggerOut = True Then
            If CamInfo(iCam).MotionTriggerOut = True Then
                Select Case iCam
                    Case 0
                        ' The reply from GetCGICmd is stored in UnuseString and never read.
                        If Me.tmrTrigOut0.Enabled = False Then Me.tmrTrigOut0.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 1
                        If Me.tmrTrigOut1.Enabled = False Then Me.tmrTrigOut1.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 2
                        If Me.tmrTrigOut2.Enabled = False Then Me.tmrTrigOut2.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 3
                        If Me.tmrTrigOut3.Enabled = False Then Me.tmrTrigOut3.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 4
                        If Me.tmrTrigOut4.Enabled = False Then Me.tmrTrigOut4.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 5
                        If Me.tmrTrigOut5.Enabled = False Then Me.tmrTrigOut5.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 6
                        If Me.tmrTrigOut6.Enabled = False Then Me.tmrTrigOut6.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 7
                        If Me.tmrTrigOut7.Enabled = False Then Me.tmrTrigOut7.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 8
                        If Me.tmrTrigOut8.Enabled = False Then Me.tmrTrigOut8.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 9
                        If Me.tmrTrigOut9.Enabled = False Then Me.tmrTrigOut9.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 10
                        If Me.tmrTrigOut10.Enabled = False Then Me.tmrTrigOut10.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 11
                        If Me.tmrTrigOut11.Enabled = False Then Me.tmrTrigOut11.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 12
                        If Me.tmrTrigOut12.Enabled = False Then Me.tmrTrigOut12.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 13
                        If Me.tmrTrigOut13.Enabled = False Then Me.tmrTrigOut13.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 14
                        If Me.tmrTrigOut14.Enabled = False Then Me.tmrTrigOut14.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                    Case 15
                        If Me.tmrTrigOut15.Enabled = False Then Me.tmrTrigOut15.Enabled = True : UnuseString = Cam(iCam).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=high")
                End Select
            End If
        End If
        ' A positive p1 or p2 is what counts as motion for the alarm and mail steps. Zero or
        ' negative values for both skip them.
        If p1 > 0 Or p2 > 0 Then
            If CamInfo(iCam).Alarm = True Then
                If CamInfo(iCam).AlarmType = 0 Then
                    ' AlarmType 0 beeps and AlarmType 1 plays the camera's music file, in both
                    ' cases only when this camera is the active one.
                    If SysInfo.ActiveCam = iCam Then Me.SearchObj.Beep()
                ElseIf CamInfo(iCam).AlarmType = 1 Then
                    If SysInfo.ActiveCam = iCam Then PlayMusicFile(CamInfo(iCam).MusicFile, 0)
                End If
            End If
            If CamInfo(iCam).SendMail = True Then
                ' IsSendMail acts as a latch, so only one snapshot is written until the flag is
                ' cleared. Every camera writes to the same Temp.jpg path in the application
                ' folder.
                If CamInfo(iCam).IsSendMail = False Then
                    Cam(iCam).SnapshotMotion(My.Application.Info.DirectoryPath & "\Temp.jpg")
                    CamInfo(iCam).IsSendMail = True
                End If
            End If
        End If
        ' The flag and the timestamp record when the motion text was last switched on for this
        ' camera.
        CamInfo(iCam).IsShowMotionText = True
        CamInfo(iCam).MotionTextTime = Now
        PutStatusText(CamInfo(iCam).Index, "Motion", "On")

        ' Manual and schedule recording without recycling stops once the space check fails.
        ' CamStopRecord is given 1 for schedule recording and 0 otherwise, and 2 is used for
        ' motion recording further down.
        If CamInfo(iCam).IsRecord = True Or CamInfo(iCam).IsScheduleRecord = True Then
            If CamInfo(iCam).EnableRecycle = False Then
                If CheckOneCameraRecordSpace(iCam) = False Then
                    If CamInfo(iCam).IsScheduleRecord = True Then
                        CamStopRecord(iCam, 1, 0, 0)
                    Else
                        CamStopRecord(iCam, 0, 0, 0)
                    End If
                End If
            End If
        End If
        If CamInfo(iCam).MotionRecording = True Then

            ' When the camera folder has no room left and recycling is on, old recordings are
            ' recycled before the space test that follows.
            If CheckOneCameraFolderSpace(iCam) = 0 Then
                If CamInfo(iCam).EnableRecycle = True Then
                    DoRecycle(iCam)
                End If
            End If
            ' The folder space is measured again here, so space freed by DoRecycle counts. Both
            ' the motion sub-folder (half the limit) and the whole camera folder must have room.
            ' With RecycleSize 100, a motion folder holding 50 MB returns 0 and recording stops.
            If CheckOneCameraMotionRecordSpace(iCam) > 0 And CheckOneCameraFolderSpace(iCam) > 0 Then
                Select Case iCam
                    ' Setting a Windows Forms timer's Enabled to False and then True restarts its
                    ' interval. Each new motion event therefore pushes the end of motion recording
                    ' further out.
                    Case 0 : Me.tmrMD0.Enabled = False : Me.tmrMD0.Enabled = True
                    Case 1 : Me.tmrMD1.Enabled = False : Me.tmrMD1.Enabled = True
                    Case 2 : Me.tmrMD2.Enabled = False : Me.tmrMD2.Enabled = True
                    Case 3 : Me.tmrMD3.Enabled = False : Me.tmrMD3.Enabled = True
                    Case 4 : Me.tmrMD4.Enabled = False : Me.tmrMD4.Enabled = True
                    Case 5 : Me.tmrMD5.Enabled = False : Me.tmrMD5.Enabled = True
                    Case 6 : Me.tmrMD6.Enabled = False : Me.tmrMD6.Enabled = True
                    Case 7 : Me.tmrMD7.Enabled = False : Me.tmrMD7.Enabled = True
                    Case 8 : Me.tmrMD8.Enabled = False : Me.tmrMD8.Enabled = True
                    Case 9 : Me.tmrMD9.Enabled = False : Me.tmrMD9.Enabled = True
                    Case 10 : Me.tmrMD10.Enabled = False : Me.tmrMD10.Enabled = True
                    Case 11 : Me.tmrMD11.Enabled = False : Me.tmrMD11.Enabled = True
                    Case 12 : Me.tmrMD12.Enabled = False : Me.tmrMD12.Enabled = True
                    Case 13 : Me.tmrMD13.Enabled = False : Me.tmrMD13.Enabled = True
                    Case 14 : Me.tmrMD14.Enabled = False : Me.tmrMD14.Enabled = True
                    Case 15 : Me.tmrMD15.Enabled = False : Me.tmrMD15.Enabled = True
                End Select
                ' CamStartRecord is called with mode 2 on every qualifying event, including events
                ' that arrive while motion recording is already on.
                CamStartRecord(iCam, 2, 0, 0)
            Else
                ' When space has run out, motion recording is stopped and its timer disabled, but
                ' only if motion recording was active.
                If CamInfo(iCam).IsMotionRecord = True Then
                    CamStopRecord(iCam, 2, 0, 0)
                    Select Case iCam
                        Case 0 : Me.tmrMD0.Enabled = False
                        Case 1 : Me.tmrMD1.Enabled = False
                        Case 2 : Me.tmrMD2.Enabled = False
                        Case 3 : Me.tmrMD3.Enabled = False
                        Case 4 : Me.tmrMD4.Enabled = False
                        Case 5 : Me.tmrMD5.Enabled = False
                        Case 6 : Me.tmrMD6.Enabled = False
                        Case 7 : Me.tmrMD7.Enabled = False
                        Case 8 : Me.tmrMD8.Enabled = False
                        Case 9 : Me.tmrMD9.Enabled = False
                        Case 10 : Me.tmrMD10.Enabled = False
                        Case 11 : Me.tmrMD11.Enabled = False
                        Case 12 : Me.tmrMD12.Enabled = False
                        Case 13 : Me.tmrMD13.Enabled = False
                        Case 14 : Me.tmrMD14.Enabled = False
                        Case 15 : Me.tmrMD15.Enabled = False
                    End Select
                End If
            End If
        End If
    End Sub
#End Region
#Region "Check Camera Drive Space and Anove Disk Storage Function"
    ''' <summary>
    ''' Returns the bytes this camera's folder may still grow before reaching RecycleSize megabytes,
    ''' clamped at 0. The record root and camera folder are created if absent. For an unassigned
    ''' camera the return value is never set, so the Double default of 0 is returned.
    ''' </summary>
    Private Function CheckOneCameraFolderSpace(ByVal iCam As Integer) As Double
        Dim fso As New Scripting.FileSystemObjectClass
        Dim FreeSpace, RecordSize As Double, UserRecordPath As String, RecordPath, strFolderName As String
        Dim fs_Folder As Scripting.Folder, FolderSize As Double
        If CamInfo(iCam).IsAssign = True Then
            ' The last character is checked, a backslash is appended if it is missing, and then
            ' one character is cut off. This way "D:\Rec" and "D:\Rec\" both end up as "D:\Rec".
            UserRecordPath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
            If UserRecordPath <> "\" Then
                UserRecordPath = SysInfo.RecordPath & "\"
            Else
                UserRecordPath = SysInfo.RecordPath
            End If
            RecordPath = Mid$(UserRecordPath, 1, UserRecordPath.Length - 1)
            If Not My.Computer.FileSystem.DirectoryExists(RecordPath) Then My.Computer.FileSystem.CreateDirectory(RecordPath)

            ' Each camera's folder is named from its remote host and port joined by an underscore,
            ' under the record root.
            strFolderName = RecordPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString
            If Not My.Computer.FileSystem.DirectoryExists(strFolderName) Then My.Computer.FileSystem.CreateDirectory(strFolderName)
            fs_Folder = fso.GetFolder(strFolderName)
            FolderSize = fs_Folder.Size
            ' RecycleSize is in megabytes. A value of 200 gives 209,715,200 bytes.
            RecordSize = SysInfo.RecycleSize * 1024 * 1024
            If FolderSize >= RecordSize Then
                FreeSpace = 0
            Else
                FreeSpace = RecordSize - FolderSize
            End If
            CheckOneCameraFolderSpace = FreeSpace
            fs_Folder = Nothing
        End If
    End Function
    ''' <summary>
    ''' Works the same way as CheckOneCameraFolderSpace, but measures the MotionRecordingFile
    ''' sub-folder against half of RecycleSize. Unassigned cameras return 0.
    ''' </summary>
    Private Function CheckOneCameraMotionRecordSpace(ByVal iCam As Integer) As Double
        Dim fso As New Scripting.FileSystemObjectClass
        Dim FreeSpace, RecordSize As Double, UserRecordPath As String, RecordPath, strFolderName As String
        Dim fs_Folder As Scripting.Folder, FolderSize As Double
        If CamInfo(iCam).IsAssign = True Then
            UserRecordPath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
            If UserRecordPath <> "\" Then
                UserRecordPath = SysInfo.RecordPath & "\"
            Else
                UserRecordPath = SysInfo.RecordPath
            End If
            RecordPath = Mid$(UserRecordPath, 1, UserRecordPath.Length - 1)
            If Not My.Computer.FileSystem.DirectoryExists(RecordPath) Then My.Computer.FileSystem.CreateDirectory(RecordPath)

            strFolderName = RecordPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString & "\MotionRecordingFile"
            If Not My.Computer.FileSystem.DirectoryExists(strFolderName) Then My.Computer.FileSystem.CreateDirectory(strFolderName)
            fs_Folder = fso.GetFolder(strFolderName)
            FolderSize = fs_Folder.Size
            ' Halving comes first, so RecycleSize 100 gives a 52,428,800-byte limit. An odd value
            ' such as 101 gives 50.5 MB, because "/" is floating-point division.
            RecordSize = (SysInfo.RecycleSize / 2) * 1024 * 1024
            If FolderSize >= RecordSize Then
                FreeSpace = 0
            Else
                FreeSpace = RecordSize - FolderSize
            End If
            CheckOneCameraMotionRecordSpace = FreeSpace
            fs_Folder = Nothing
        End If
    End Function
    ''' <summary>
    ''' Adds up the room left for each of the first iTotalCam cameras under an iFolderSize-megabyte
    ''' allowance. It returns True only when the drive's free space, minus a reserve of half
    ''' RecycleSize, is strictly greater than that sum. It creates no folders.
    ''' </summary>
    Private Function CheckTotalRecordSpace(ByVal iTotalCam As Integer, ByVal iFolderSize As Integer) As Boolean
        Dim fso As New Scripting.FileSystemObjectClass
        Dim HDInfo As IO.DriveInfo
        Dim RecordPath, UserRecordPath, strFolderName As String
        Dim fs_Folder As Scripting.Folder
        Dim dblFreeSpace, FolderSize As Double
        Dim dblTotalFreeSpace, dblTotalRecordingFreeSpace As Double
        Dim iCam As Integer
        dblTotalFreeSpace = 0
        For iCam = 0 To iTotalCam - 1
            UserRecordPath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
            If UserRecordPath <> "\" Then
                UserRecordPath = SysInfo.RecordPath & "\"
            Else
                UserRecordPath = SysInfo.RecordPath
            End If
            RecordPath = Mid$(UserRecordPath, 1, UserRecordPath.Length - 1)

            ' m_iCamNo maps a position in the layout to a camera index, so the loop walks
            ' positions rather than camera numbers.
            strFolderName = RecordPath & "\" & Cam(m_iCamNo(iCam)).RemoteHost & "_" & Cam(m_iCamNo(iCam)).RemotePort.ToString
            If My.Computer.FileSystem.DirectoryExists(strFolderName) Then
                fs_Folder = fso.GetFolder(strFolderName)
                FolderSize = fs_Folder.Size
                dblFreeSpace = iFolderSize * 1024.0 * 1024.0 - fs_Folder.Size
            Else
                ' A camera without a folder yet counts for its whole allowance. With iFolderSize
                ' 500 that adds 524,288,000 bytes.
                dblFreeSpace = iFolderSize * 1024.0 * 1024.0
            End If
            ' Folders already over the allowance give a negative value and are left out, so they
            ' cannot reduce the total.
            If dblFreeSpace > 0 Then
                dblTotalFreeSpace = dblTotalFreeSpace + dblFreeSpace
            End If
        Next
        HDInfo = My.Computer.FileSystem.GetDriveInfo(SysInfo.RecordPath)
        ' The reserve is half of RecycleSize in bytes. RecycleSize 1000 holds back 524,288,000
        ' bytes of the drive's available space.
        dblTotalRecordingFreeSpace = HDInfo.AvailableFreeSpace - (SysInfo.RecycleSize / 2) * 1024 * 1024
        If dblTotalFreeSpace < dblTotalRecordingFreeSpace Then
            CheckTotalRecordSpace = True
        Else
            CheckTotalRecordSpace = False
        End If
        fso = Nothing
    End Function
    ''' <summary>
    ''' Checks whether camera iCam may keep recording in normal or schedule mode. It first sums the
    ''' remaining allowance of every camera that is recording, plus this camera's own, and requires
    ''' the drive's free space minus the reserve to exceed that sum. Cameras with recycling then
    ''' pass. Others must also still have room in their own folder.
    ''' </summary>
    Private Function CheckOneCameraRecordSpace(ByVal iCam As Integer) As Boolean
        Dim fso As New Scripting.FileSystemObjectClass
        Dim HDInfo As IO.DriveInfo
        Dim RecordPath, UserRecordPath, strFolderName, strFolderName1 As String
        Dim fs_Folder As Scripting.Folder
        Dim dblFreeSpace, FolderSize As Double
        Dim dblTotalFreeSpace, dblTotalRecordingFreeSpace As Double
        Dim iTCam As Integer
        dblTotalFreeSpace = 0
        For iTCam = 0 To SysInfo.CamCount - 1
            ' Positions are compared with CamInfo(iCam).Index, so the camera being checked is
            ' counted even when it is not currently recording.
            If CamInfo(m_iCamNo(iTCam)).IsRecord = True Or CamInfo(m_iCamNo(iTCam)).IsScheduleRecord = True Or iTCam = CamInfo(iCam).Index Then
                UserRecordPath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
                If UserRecordPath <> "\" Then
                    UserRecordPath = SysInfo.RecordPath & "\"
                Else
                    UserRecordPath = SysInfo.RecordPath
                End If
                RecordPath = Mid$(UserRecordPath, 1, UserRecordPath.Length - 1)
                If Not My.Computer.FileSystem.DirectoryExists(RecordPath) Then My.Computer.FileSystem.CreateDirectory(RecordPath)

                strFolderName = RecordPath & "\" & Cam(m_iCamNo(iTCam)).RemoteHost & "_" & Cam(m_iCamNo(iTCam)).RemotePort.ToString
                If Not My.Computer.FileSystem.DirectoryExists(strFolderName) Then My.Computer.FileSystem.CreateDirectory(strFolderName)
                fs_Folder = fso.GetFolder(strFolderName)
                FolderSize = fs_Folder.Size
                ' Each counted folder adds RecycleSize megabytes minus its current size, and only
                ' positive remainders are added.
                dblFreeSpace = SysInfo.RecycleSize * 1024 * 1024 - fs_Folder.Size
                If dblFreeSpace > 0 Then
                    dblTotalFreeSpace = dblTotalFreeSpace + dblFreeSpace
                End If
            End If
        Next
        HDInfo = My.Computer.FileSystem.GetDriveInfo(SysInfo.RecordPath)
        dblTotalRecordingFreeSpace = HDInfo.AvailableFreeSpace - (SysInfo.RecycleSize / 2) * 1024 * 1024
        ' For example, a drive with about 3,000 MB free and RecycleSize 1000 leaves about 2,500 MB
        ' after the reserve. Two cameras with 400 MB left each sum to 800 MB, so the check passes.
        If dblTotalRecordingFreeSpace > dblTotalFreeSpace Then
            If CamInfo(iCam).EnableRecycle = True Then
                CheckOneCameraRecordSpace = True
            Else
                UserRecordPath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)
                If UserRecordPath <> "\" Then
                    UserRecordPath = SysInfo.RecordPath & "\"
                Else
                    UserRecordPath = SysInfo.RecordPath
                End If
                RecordPath = Mid$(UserRecordPath, 1, UserRecordPath.Length - 1)
                If Not My.Computer.FileSystem.DirectoryExists(RecordPath) Then My.Computer.FileSystem.CreateDirectory(RecordPath)

                ' The NormalRecordingFile sub-folder is created if needed. The size measured below
                ' is its parent host_port folder, which includes both the normal and motion
                ' sub-folders.
                strFolderName1 = RecordPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString & "\NormalRecordingFile"
                If Not My.Computer.FileSystem.DirectoryExists(strFolderName1) Then My.Computer.FileSystem.CreateDirectory(strFolderName1)

                strFolderName = RecordPath & "\" & Cam(iCam).RemoteHost & "_" & Cam(iCam).RemotePort.ToString
                If Not My.Computer.FileSystem.DirectoryExists(strFolderName1) Then My.Computer.FileSystem.CreateDirectory(strFolderName1)

                fs_Folder = fso.GetFolder(strFolderName)
                FolderSize = fs_Folder.Size
                dblFreeSpace = SysInfo.RecycleSize * 1024 * 1024 - fs_Folder.Size
                ' Less than one byte left under RecycleSize counts as full, so a folder exactly at
                ' the limit fails.
                If dblFreeSpace < 1 Then
                    CheckOneCameraRecordSpace = False
                Else
                    CheckOneCameraRecordSpace = True
                End If

            End If
        Else
            ' When the drive cannot cover the allowances of all recording cameras plus the
            ' reserve, the check fails whatever the recycle setting.
            CheckOneCameraRecordSpace = False
        End If
        fso = Nothing
    End Function
#End Region
End Class
End Namespace
