' Carries status callbacks from the camera ActiveX controls into the form's shared camera state
' and status display. Each CameraEvent handler reads the event kind from param1 and its detail
' from param2. It then updates the CamInfo entry for its own camera number, writes a status cell
' through PutStatusText, passes file changes to HandleChangeFile, or starts an email through the
' control's SendEMail using the mail settings in SysInfo. The single cmdRecord button is reset
' only when the reporting camera equals SysInfo.ActiveCam. The MotionDetect handlers do no work of
' their own and pass their camera number and both parameters to HandleMotionEvent.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles every CameraEvent from the Cam2 control for camera 2. The number 2 appears in each
    ''' CamInfo, Cam, ActiveCam and HandleChangeFile reference below, so a copy made for another
    ''' camera must change every one of them. The param1 tests are separate If blocks rather than
    ''' ElseIf. Because param1 holds one value per event, at most one block runs.
    ''' </summary>
    Private Sub Cam2_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam2.CameraEvent
        ' While m_bClose is set, the event is dropped before any CamInfo field, status cell or
        ' control is read or written.
        If m_bClose Then Exit Sub
        ' param1 = 1 is the recording group, and param2 selects disk-full (1) or one of two
        ' file-change cases (2 and 3). Any other param2 with param1 = 1 matches no branch and
        ' changes nothing.
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                ' The status cell is addressed by CamInfo(2).Index, not by the literal camera
                ' number, so the text lands wherever that entry's index points.
                PutStatusText(CamInfo(2).Index, "Record", "DiskFull")
                ' After a disk-full report, both the plain and the schedule recording flags are
                ' cleared, so neither still reads as recording for this camera.
                CamInfo(2).IsRecord = False
                CamInfo(2).IsScheduleRecord = False
                ' cmdRecord is one button shared by every camera handler. It is reset only when
                ' camera 2 is the active one, and an active camera that did not report keeps its
                ' current button image.
                If SysInfo.ActiveCam = 2 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                ' param2 values 2 and 3 both reach HandleChangeFile for camera 2 and differ only
                ' in the second argument: 2 passes 0 and 3 passes 1.
                HandleChangeFile(2, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(2, 1)
            End If
        End If

        ' param1 = 2 triggers an email through the control itself. Host, sender, recipient,
        ' account, password and subject all come from SysInfo, so SysInfo must be filled before
        ' such an event arrives.
        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            ' The attachment path is built by plain concatenation. For example, a DirectoryPath of
            ' C:\App gives C:\App\temp.jpg, and the file is expected in the application folder.
            i = Cam(2).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        ' param1 = 3 only clears IsSendMail for camera 2 and writes no status text.
        If e.param1 = 3 Then
            CamInfo(2).IsSendMail = False
        End If
        ' Link codes map 0 to On, 1 to Conn and 2 to Unau. Any other param2 leaves the previous
        ' Link text in place.
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(2).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(2).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(2).Index, "Link", "Unau")
            End If
        End If

        ' This block uses Else, so only 0 shows Low. Every nonzero param2, not just 1, shows High.
        If e.param1 = 5 Then 'Alarm-in : 0 = low, 1 = high
            If e.param2 = 0 Then
                PutStatusText(CamInfo(2).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(2).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Camera 3's copy of the same dispatch, with every camera reference set to 3.
    ''' </summary>
    Private Sub Cam3_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam3.CameraEvent
        If m_bClose Then Exit Sub
        ' Example: param1 = 1 with param2 = 3 from Cam3 calls HandleChangeFile(3, 1). param1 = 1
        ' with param2 = 1 shows DiskFull in the Record cell of CamInfo(3).Index and clears both of
        ' its recording flags.
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                PutStatusText(CamInfo(3).Index, "Record", "DiskFull")
                CamInfo(3).IsRecord = False
                CamInfo(3).IsScheduleRecord = False
                ' Example: if SysInfo.ActiveCam is 5 when Cam3 reports a full disk, CamInfo(3)
                ' loses its recording flags but cmdRecord keeps its image.
                If SysInfo.ActiveCam = 3 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                HandleChangeFile(3, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(3, 1)
            End If
        End If
        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            i = Cam(3).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If
        If e.param1 = 3 Then
            CamInfo(3).IsSendMail = False
        End If
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(3).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(3).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(3).Index, "Link", "Unau")
            End If
        End If
        If e.param1 = 5 Then 'Alarm-in : 0 = low, 1 = high
            If e.param2 = 0 Then
                PutStatusText(CamInfo(3).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(3).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Camera 4's copy of the dispatch. Its branching matches the Cam2 handler, but each index, the
    ''' ActiveCam test and the Cam control used for mail refer to 4.
    ''' </summary>
    Private Sub Cam4_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam4.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                PutStatusText(CamInfo(4).Index, "Record", "DiskFull")
                CamInfo(4).IsRecord = False
                CamInfo(4).IsScheduleRecord = False
                If SysInfo.ActiveCam = 4 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                HandleChangeFile(4, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(4, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            i = Cam(4).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then
            CamInfo(4).IsSendMail = False
        End If
        ' Example: Cam4 sending param1 = 4 with param2 = 2 sets the Link cell of CamInfo(4).Index
        ' to Unau, while param2 = 3 changes nothing.
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(4).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(4).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(4).Index, "Link", "Unau")
            End If
        End If
        ' Example: param2 = 0 shows Low, and param2 = 1 or any other nonzero value shows High.
        If e.param1 = 5 Then 'Alarm-in : 0 = low, 1 = high
            If e.param2 = 0 Then
                PutStatusText(CamInfo(4).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(4).Index, "TrigIn", "High")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Camera 5's copy of the dispatch. Every state change is confined to CamInfo(5), except the
    ''' shared cmdRecord image.
    ''' </summary>
    Private Sub Cam5_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam5.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                PutStatusText(CamInfo(5).Index, "Record", "DiskFull")
                CamInfo(5).IsRecord = False
                CamInfo(5).IsScheduleRecord = False
                If SysInfo.ActiveCam = 5 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                ' Example: param1 = 1, param2 = 2 from Cam5 calls HandleChangeFile(5, 0). No
                ' status text or flag is changed here for that case.
                HandleChangeFile(5, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(5, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            i = Cam(5).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then
            CamInfo(5).IsSendMail = False
        End If
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(5).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(5).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(5).Index, "Link", "Unau")
            End If
        End If
        ' The level mapping is the same as in the other handlers: 0 gives Low and anything else
        ' gives High.
        If e.param1 = 5 Then 'Alarm-in
            If e.param2 = 0 Then
                PutStatusText(CamInfo(5).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(5).Index, "TrigIn", "High")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Camera 6's copy of the dispatch, bound to the Cam6 control and to index 6 throughout.
    ''' </summary>
    Private Sub Cam6_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam6.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                PutStatusText(CamInfo(6).Index, "Record", "DiskFull")
                CamInfo(6).IsRecord = False
                CamInfo(6).IsScheduleRecord = False
                ' Example: with SysInfo.ActiveCam = 6, a disk-full report from Cam6 clears both
                ' flags of CamInfo(6) and also resets cmdRecord to the _002_a image.
                If SysInfo.ActiveCam = 6 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                HandleChangeFile(6, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(6, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            ' SendEMail is called on Cam(6), so the mail is sent through camera 6's control with
            ' the shared SysInfo settings and the shared temp.jpg path.
            i = Cam(6).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then
            CamInfo(6).IsSendMail = False
        End If
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(6).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(6).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(6).Index, "Link", "Unau")
            End If
        End If
        If e.param1 = 5 Then 'Alarm-in
            If e.param2 = 0 Then
                PutStatusText(CamInfo(6).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(6).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Camera 7's copy of the dispatch. Event codes and their meanings are identical to those of
    ''' the other CameraEvent handlers.
    ''' </summary>
    Private Sub Cam7_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam7.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                PutStatusText(CamInfo(7).Index, "Record", "DiskFull")
                CamInfo(7).IsRecord = False
                CamInfo(7).IsScheduleRecord = False
                ' Only the literal 7 links this handler to the button. If ActiveCam holds any
                ' other number, a full disk on camera 7 is shown only in its status cell.
                If SysInfo.ActiveCam = 7 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                HandleChangeFile(7, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(7, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            i = Cam(7).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then
            CamInfo(7).IsSendMail = False
        End If
        ' Example: param2 = 1 shows Conn in camera 7's Link cell, and a later param2 = 0 replaces
        ' it with On.
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(7).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(7).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(7).Index, "Link", "Unau")
            End If
        End If
        If e.param1 = 5 Then 'Alarm-in
            If e.param2 = 0 Then
                PutStatusText(CamInfo(7).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(7).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Camera 8's copy of the dispatch, addressing CamInfo(8) and Cam(8).
    ''' </summary>
    Private Sub Cam8_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam8.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            ' Disk-full handling stops neither control: it writes the DiskFull text, clears the
            ' two CamInfo(8) flags and, if camera 8 is active, resets the button.
            If e.param2 = 1 Then
                PutStatusText(CamInfo(8).Index, "Record", "DiskFull")
                CamInfo(8).IsRecord = False
                CamInfo(8).IsScheduleRecord = False
                If SysInfo.ActiveCam = 8 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                HandleChangeFile(8, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(8, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            i = Cam(8).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        ' Example: param1 = 3 from Cam8 sets CamInfo(8).IsSendMail to False and leaves every other
        ' camera's mail flag as it was.
        If e.param1 = 3 Then
            CamInfo(8).IsSendMail = False
        End If
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(8).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(8).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(8).Index, "Link", "Unau")
            End If
        End If
        If e.param1 = 5 Then 'Alarm-in
            If e.param2 = 0 Then
                PutStatusText(CamInfo(8).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(8).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Camera 9's copy of the dispatch, bound to the Cam9 control and to index 9 everywhere.
    ''' </summary>
    Private Sub Cam9_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam9.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                PutStatusText(CamInfo(9).Index, "Record", "DiskFull")
                CamInfo(9).IsRecord = False
                CamInfo(9).IsScheduleRecord = False
                If SysInfo.ActiveCam = 9 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                HandleChangeFile(9, 0)
            ElseIf e.param2 = 3 Then
                ' Example: param1 = 1, param2 = 3 on Cam9 calls HandleChangeFile(9, 1). With
                ' param2 = 4, no branch matches and nothing happens.
                HandleChangeFile(9, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            i = Cam(9).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then
            CamInfo(9).IsSendMail = False
        End If
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(9).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(9).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(9).Index, "Link", "Unau")
            End If
        End If
        ' Example: Cam9 sending param1 = 5 with param2 = 0 writes Low to the TrigIn cell of
        ' CamInfo(9).Index.
        If e.param1 = 5 Then 'Alarm-in
            If e.param2 = 0 Then
                PutStatusText(CamInfo(9).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(9).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Camera 10's copy of the dispatch. Camera numbers here are two digits, but each one is still
    ''' a literal 10 in every reference.
    ''' </summary>
    Private Sub Cam10_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam10.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                PutStatusText(CamInfo(10).Index, "Record", "DiskFull")
                CamInfo(10).IsRecord = False
                CamInfo(10).IsScheduleRecord = False
                ' Example: if SysInfo.ActiveCam is 10, a full disk on Cam10 resets cmdRecord. If
                ' it is 1, only CamInfo(10) and its status cell change.
                If SysInfo.ActiveCam = 10 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                HandleChangeFile(10, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(10, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            i = Cam(10).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then
            CamInfo(10).IsSendMail = False
        End If
        ' Example: param2 = 0 from Cam10 shows On in the Link cell of CamInfo(10).Index.
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(10).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(10).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(10).Index, "Link", "Unau")
            End If
        End If
        If e.param1 = 5 Then 'Alarm-in
            If e.param2 = 0 Then
                PutStatusText(CamInfo(10).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(10).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Camera 11's copy of the dispatch, bound to the Cam11 control and to index 11 throughout.
    ''' </summary>
    Private Sub Cam11_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam11.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                PutStatusText(CamInfo(11).Index, "Record", "DiskFull")
                CamInfo(11).IsRecord = False
                CamInfo(11).IsScheduleRecord = False
                If SysInfo.ActiveCam = 11 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                ' Both file-change cases defer all work to HandleChangeFile, so any per-file state
                ' for camera 11 lives there and not in this handler.
                HandleChangeFile(11, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(11, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            i = Cam(11).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then
            CamInfo(11).IsSendMail = False
        End If
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(11).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(11).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(11).Index, "Link", "Unau")
            End If
        End If
        ' Example: param2 = 2 on Cam11 shows High, because only 0 maps to Low.
        If e.param1 = 5 Then 'Alarm-in
            If e.param2 = 0 Then
                PutStatusText(CamInfo(11).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(11).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Camera 12's copy of the dispatch, addressing CamInfo(12) and Cam(12).
    ''' </summary>
    Private Sub Cam12_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam12.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                ' Example: param1 = 1, param2 = 1 from Cam12 writes DiskFull to the Record cell of
                ' CamInfo(12).Index before the flags are cleared.
                PutStatusText(CamInfo(12).Index, "Record", "DiskFull")
                CamInfo(12).IsRecord = False
                CamInfo(12).IsScheduleRecord = False
                If SysInfo.ActiveCam = 12 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                HandleChangeFile(12, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(12, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            ' The same SysInfo mail settings and the same temp.jpg path are used for every camera,
            ' and only the control, Cam(12) here, differs.
            i = Cam(12).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then
            CamInfo(12).IsSendMail = False
        End If
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(12).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(12).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(12).Index, "Link", "Unau")
            End If
        End If
        If e.param1 = 5 Then 'Alarm-in
            If e.param2 = 0 Then
                PutStatusText(CamInfo(12).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(12).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Camera 13's copy of the dispatch, bound to the Cam13 control and to index 13 everywhere.
    ''' </summary>
    Private Sub Cam13_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam13.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                PutStatusText(CamInfo(13).Index, "Record", "DiskFull")
                CamInfo(13).IsRecord = False
                CamInfo(13).IsScheduleRecord = False
                If SysInfo.ActiveCam = 13 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                ' Example: param2 = 2 gives HandleChangeFile(13, 0) and param2 = 3 gives
                ' HandleChangeFile(13, 1).
                HandleChangeFile(13, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(13, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            i = Cam(13).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then
            CamInfo(13).IsSendMail = False
        End If
        ' Example: Cam13 sending param1 = 4, param2 = 2 shows Unau in its Link cell.
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(13).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(13).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(13).Index, "Link", "Unau")
            End If
        End If
        If e.param1 = 5 Then 'Alarm-in
            If e.param2 = 0 Then
                PutStatusText(CamInfo(13).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(13).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Camera 14's copy of the dispatch, addressing CamInfo(14) and Cam(14).
    ''' </summary>
    Private Sub Cam14_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam14.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                PutStatusText(CamInfo(14).Index, "Record", "DiskFull")
                CamInfo(14).IsRecord = False
                CamInfo(14).IsScheduleRecord = False
                ' Example: with SysInfo.ActiveCam = 14, both CamInfo(14) flags are cleared and
                ' cmdRecord returns to the _002_a image in the same event.
                If SysInfo.ActiveCam = 14 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                HandleChangeFile(14, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(14, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            i = Cam(14).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        ' Example: param1 = 3 from Cam14 clears only CamInfo(14).IsSendMail.
        If e.param1 = 3 Then
            CamInfo(14).IsSendMail = False
        End If
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(14).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(14).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(14).Index, "Link", "Unau")
            End If
        End If
        If e.param1 = 5 Then 'Alarm-in
            If e.param2 = 0 Then
                PutStatusText(CamInfo(14).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(14).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Camera 15's copy of the dispatch, bound to the Cam15 control and to index 15 throughout.
    ''' </summary>
    Private Sub Cam15_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam15.CameraEvent
        If m_bClose Then Exit Sub
        If e.param1 = 1 Then
            If e.param2 = 1 Then
                PutStatusText(CamInfo(15).Index, "Record", "DiskFull")
                CamInfo(15).IsRecord = False
                CamInfo(15).IsScheduleRecord = False
                ' Example: a full disk on Cam15 while SysInfo.ActiveCam is 14 clears CamInfo(15)'s
                ' flags but leaves cmdRecord unchanged.
                If SysInfo.ActiveCam = 15 Then
                    cmdRecord.Image = My.Resources._002_a
                End If
            ElseIf e.param2 = 2 Then
                HandleChangeFile(15, 0)
            ElseIf e.param2 = 3 Then
                HandleChangeFile(15, 1)
            End If
        End If

        If e.param1 = 2 Then
            'Email
            Dim i As Int32
            i = Cam(15).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then
            CamInfo(15).IsSendMail = False
        End If
        If e.param1 = 4 Then    'LinkStatus
            If e.param2 = 0 Then
                PutStatusText(CamInfo(15).Index, "Link", "On")
            ElseIf e.param2 = 1 Then
                PutStatusText(CamInfo(15).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then
                PutStatusText(CamInfo(15).Index, "Link", "Unau")
            End If
        End If
        ' Example: param2 = 0 from Cam15 shows Low, and param2 = 1 shows High, in the TrigIn cell
        ' of CamInfo(15).Index.
        If e.param1 = 5 Then 'Alarm-in
            If e.param2 = 0 Then
                PutStatusText(CamInfo(15).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(15).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Forwards camera 0's motion callback with both parameters unchanged. Unlike the CameraEvent
    ''' handlers, these wrappers do not test m_bClose themselves.
    ''' </summary>
    Private Sub Cam0_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam0.MotionDetectEvent
        HandleMotionEvent(0, e.param1, e.param2)
    End Sub

    ''' <summary>
    ''' Camera 1's motion wrapper. For example, param1 = 3 with param2 = 9 becomes
    ''' HandleMotionEvent(1, 3, 9).
    ''' </summary>
    Private Sub Cam1_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam1.MotionDetectEvent
        HandleMotionEvent(1, e.param1, e.param2)
    End Sub

    ''' <summary>
    ''' Camera 2's motion wrapper. Only the first argument identifies the camera, and the event
    ''' values pass through unchanged.
    ''' </summary>
    Private Sub Cam2_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam2.MotionDetectEvent
        HandleMotionEvent(2, e.param1, e.param2)
    End Sub

    ''' <summary>
    ''' Camera 3's motion wrapper, passing 3 followed by the event's param1 and param2.
    ''' </summary>
    Private Sub Cam3_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam3.MotionDetectEvent
        HandleMotionEvent(3, e.param1, e.param2)
    End Sub

    ''' <summary>
    ''' Camera 4's motion wrapper, bound to Cam4.MotionDetectEvent and passing 4 as the camera
    ''' number.
    ''' </summary>
    Private Sub Cam4_MotionDetectEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_MotionDetectEventEvent) Handles Cam4.MotionDetectEvent
        HandleMotionEvent(4, e.param1, e.param2)
    End Sub

End Class
End Namespace
