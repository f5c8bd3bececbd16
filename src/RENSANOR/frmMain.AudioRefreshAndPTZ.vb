' Handles the main form's camera-audio settings, a refresh of camera names and locations read from
' each camera's parameter list, and pan/tilt buttons for the active camera. Combo-box and
' list-view rows are positions that pass through m_iCamNo to reach the Cam and CamInfo entries,
' while SysInfo supplies the camera count, the active camera and the mode flags. Each pan/tilt
' click sends a stop command, blocks with Sleep, then sends one or two further commands through
' GetCGICmd. The mouse handlers swap each arrow button's image on press, hover, move, release and
' leave. They use the same guard as the click handlers, so the picture shows whether a click would
' act.
Option Strict Off
Option Explicit On

Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "API"
    ''' <summary>
    ''' Suspends the calling thread for the given number of milliseconds. The PTZ click handlers
    ''' call it on the UI thread, so the form neither repaints nor takes input during each wait.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
#End Region

#Region "General Functions"
    ''' <summary>
    ''' On each tick, re-reads the motion sensitivity of every camera through
    ''' GetCameraMotionSensitivity, one call per camera, in camera order.
    ''' </summary>
    Private Sub tmrMotionSensitivity_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMotionSensitivity.Tick
        Dim i As Integer
        ' CamCount is the loop bound, so m_iCamNo must hold at least CamCount entries. A count of
        ' zero runs no iterations.
        For i = 0 To SysInfo.CamCount - 1
            Call GetCameraMotionSensitivity(m_iCamNo(i))
        Next
    End Sub

    ''' <summary>
    ''' Keeps the audio checkbox in step with the selected camera. The combo position goes through
    ''' m_iCamNo to the CamInfo entry, just as btnApplyCameraAudio_Click does later.
    ''' </summary>
    Private Sub cboCameraAudio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCameraAudio.SelectedIndexChanged
        Dim ID As Integer
        ' SelectedIndex is -1 when nothing is selected, for example after the list is cleared, and
        ' then the checkbox is left as it was.
        If cboCameraAudio.SelectedIndex > -1 Then
            ID = m_iCamNo(cboCameraAudio.SelectedIndex)
            ' Only a camera flagged SupportListen gets an editable checkbox, which starts from its
            ' stored Audio value.
            If CamInfo(ID).SupportListen = True Then
                chkCameraAudio.Checked = CamInfo(ID).Audio
                chkCameraAudio.Enabled = True
            Else
                ' For a camera without listen support, the box is forced unchecked and disabled,
                ' so Apply can only turn audio off for it.
                chkCameraAudio.Checked = False
                chkCameraAudio.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the checkbox state back to the selected camera. When audio is switched on, the live
    ''' Cam object is updated; when it is switched off, listen and talk are also torn down.
    ''' </summary>
    Private Sub btnApplyCameraAudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyCameraAudio.Click
        Dim ID As Integer

        ' Both guards are needed: an empty list or a -1 selection would make the m_iCamNo lookup
        ' below use an invalid index.
        If cboCameraAudio.Items.Count <= 0 Then Exit Sub
        If cboCameraAudio.SelectedIndex <= -1 Then Exit Sub

        ' The whole apply step hinges on Cam(0).AudioDevice, whatever camera is selected. When it
        ' is False, the click changes nothing, not even CamInfo.
        If Cam(0).AudioDevice = True Then
            ID = m_iCamNo(cboCameraAudio.SelectedIndex)
            ' CamInfo keeps the setting, and the same value is later read back by
            ' cboCameraAudio_SelectedIndexChanged.
            CamInfo(ID).Audio = chkCameraAudio.Checked
            ' Turning on copies the flag to the Cam object and then calls RecordChangeFile. Both
            ' steps touch only the selected camera ID.
            If CamInfo(ID).Audio = True Then
                Cam(ID).Audio = CamInfo(ID).Audio
                Cam(ID).RecordChangeFile()

            Else
                ' Turning off clears the Cam flag and both CamInfo listen and talk flags before
                ' StopAudioTalk. The stored state therefore shows no active audio, whatever
                ' StopAudioTalk does.
                Cam(ID).Audio = False
                CamInfo(ID).IsListen = False
                CamInfo(ID).IsTalk = False
                Cam(ID).StopAudioTalk()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Queries each listed camera for its full parameter list and copies the name, location and MAC
    ''' address into CamInfo. Name and location are also pushed into both list views. Cameras are
    ''' queried one after another on the UI thread.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim l1 As Integer
        Dim l2 As Integer
        Dim CamID As Integer
        Dim ID As Integer
        Dim Lines As Integer
        Dim strBuffer As String
        Dim strTemp As String
        Dim strInput() As String
        Dim sIndex As Integer
        Dim eIndex As Integer


        l1 = lvCamList.Items.Count
        ' An empty camera list means nothing to refresh and no camera is contacted.
        If l1 < 1 Then
            Exit Sub
        End If

        ' Cam and CamInfo are reached through the mapped ID = m_iCamNo(CamID), while both list
        ' views are indexed by the row position CamID itself. m_iCamNo needs at least l1 entries,
        ' and lvAllCameraStatus needs at least as many rows as lvCamList, or the Item lookup
        ' throws.
        For CamID = 0 To l1 - 1
            ID = m_iCamNo(CamID)

            ' The reply text is parsed line by line. An empty reply splits into one empty line
            ' that matches nothing, so that camera's fields are left unchanged.
            strTemp = Cam(ID).GetCGICmd("/cgi/admin/param.cgi?action=alllist")
            ' Lines are split on carriage return only. With CR LF endings, every line after the
            ' first keeps a leading line feed, which the "=" search below tolerates because it
            ' works relative to wherever "=" falls.
            strInput = strTemp.Split(Chr(13))
            Lines = strInput.Length
            l2 = 0

            For sIndex = 0 To Lines - 1
                strBuffer = strInput(sIndex)
                ' Matching uses an upper-cased copy so key case does not matter, but the values
                ' are cut from the original strInput line, so their case is kept.
                strBuffer = strBuffer.ToUpper

                ' Contains matches the key anywhere in the line, not only at its start. If several
                ' lines match, each overwrites the last and the final one wins.
                If strBuffer.Contains("SERVERNAME") = True Then
                    ' IndexOf is zero-based and Mid is one-based, so eIndex + 2 starts right after
                    ' "=". For "ServerName=Lobby", eIndex is 10, Mid starts at 12 and returns
                    ' "Lobby". A line with no "=" gives eIndex -1, and Mid from 1 returns the
                    ' whole line.
                    eIndex = strInput(sIndex).IndexOf("=")
                    CamInfo(ID).Name = Mid(strInput(sIndex), eIndex + 2)
                    lvCamList.Items.Item(CamID).SubItems(1).Text = CamInfo(ID).Name
                    ' Column 1 of both list views shows the name, while only lvAllCameraStatus has
                    ' the location in column 2.
                    lvAllCameraStatus.Items.Item(CamID).SubItems(1).Text = CamInfo(ID).Name
                End If

                If strBuffer.Contains("SERVERLOCATION") = True Then
                    eIndex = strInput(sIndex).IndexOf("=")
                    CamInfo(ID).Location = Mid(strInput(sIndex), eIndex + 2)
                    lvAllCameraStatus.Items.Item(CamID).SubItems(2).Text = CamInfo(ID).Location
                End If

                ' The MAC address is stored in CamInfo only and is not shown in either list view.
                If strBuffer.Contains("MACADDRESS") = True Then
                    eIndex = strInput(sIndex).IndexOf("=")
                    CamInfo(ID).MacAddress = Mid(strInput(sIndex), eIndex + 2)
                End If

            Next sIndex
        Next CamID
    End Sub
#End Region

#Region "PTZ & PTZ Control"
    ''' <summary>
    ''' Moves the active camera diagonally up-left: a stop, a 250 ms pause, a left command, a 500 ms
    ''' pause, then an up command. The replies are read into strTemp and not checked.
    ''' </summary>
    Private Sub cmdLeftTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeftTop.Click
        ' VB Or does not short-circuit, so CamInfo(SysInfo.ActiveCam) is read even when CamCount
        ' is below 1. ActiveCam must therefore always index a valid CamInfo entry.
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then Exit Sub
        Dim strTemp As String
        ' Each movement starts with a stop, so the new direction does not stack on a move that is
        ' still running.
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=stop")
        ' The thread blocks for 250 ms between the stop and the next command, which spaces the two
        ' requests on the camera.
        Call Sleep(250)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=left")
        ' The second pause of 500 ms separates the horizontal and vertical commands. A diagonal
        ' click holds the UI at least 750 ms, plus three request round trips.
        Call Sleep(500)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=up")
    End Sub

    ''' <summary>
    ''' Stops the active camera, waits 250 ms, then sends the up command.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then Exit Sub
        Dim strTemp As String
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=stop")
        Call Sleep(250)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=up")

    End Sub

    ''' <summary>
    ''' Mirror of cmdLeftTop_Click, with right in place of left: stop, 250 ms, right, 500 ms, up.
    ''' </summary>
    Private Sub cmdRightTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRightTop.Click
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then Exit Sub

        Dim strTemp As String
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=stop")
        Call Sleep(250)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=right")
        Call Sleep(500)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=up")


    End Sub

    ''' <summary>
    ''' Stops, waits 250 ms, then sends left to the active camera.
    ''' </summary>
    Private Sub cmdLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeft.Click
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then Exit Sub

        Dim strTemp As String
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=stop")
        Call Sleep(250)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=left")

    End Sub

    ''' <summary>
    ''' Stops, waits 250 ms, then sends the home command, which returns the active camera to the
    ''' position the camera itself defines as home.
    ''' </summary>
    Private Sub cmdHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHome.Click
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then Exit Sub

        Dim strTemp As String
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=stop")
        Call Sleep(250)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=home")

    End Sub

    ''' <summary>
    ''' Stops, waits 250 ms, then sends right to the active camera.
    ''' </summary>
    Private Sub cmdRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRight.Click
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then Exit Sub

        Dim strTemp As String
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=stop")
        Call Sleep(250)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=right")

    End Sub

    ''' <summary>
    ''' Same sequence as cmdLeftTop_Click, with down in place of up: stop, 250 ms, left, 500 ms,
    ''' down.
    ''' </summary>
    Private Sub cmdLeftBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then Exit Sub

        Dim strTemp As String
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=stop")
        Call Sleep(250)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=left")
        Call Sleep(500)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=down")

    End Sub

    ''' <summary>
    ''' Stops, waits 250 ms, then sends down to the active camera.
    ''' </summary>
    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then Exit Sub

        Dim strTemp As String
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=stop")
        Call Sleep(250)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=down")

    End Sub

    ''' <summary>
    ''' Stops, waits 250 ms, sends right, waits 500 ms, then sends down.
    ''' </summary>
    Private Sub cmdRightBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then Exit Sub

        Dim strTemp As String
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=stop")
        Call Sleep(250)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=right")
        Call Sleep(500)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=down")

    End Sub

    ''' <summary>
    ''' Stops, waits 250 ms, then starts the camera's autopatrol. The stop that begins any other
    ''' button's click sequence is what interrupts a patrol.
    ''' </summary>
    Private Sub cmdSwing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSwing.Click
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then Exit Sub

        Dim strTemp As String
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=stop")
        Call Sleep(250)
        strTemp = Cam(SysInfo.ActiveCam).GetCGICmd("/cgi/admin/ptctrl.cgi?action=move&Cmd=autopatrol")

    End Sub
#End Region

#Region "PTZ Control Command Buttons"
    ''' <summary>
    ''' Each button uses a set of images that share a numeric suffix. The e_ image appears whenever
    ''' the click guard would reject a click. Otherwise d_ is shown while pressed, c_ on hover or
    ''' release, and a_ once the pointer leaves.
    ''' </summary>
    Private Sub cmdLeftTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLeftTop.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            ' This guard matches the click handler's guard, so the image reflects whether the
            ' click below would send anything.
            cmdLeftTop.Image = My.Resources.e_57
        Else
            ' The pressed image shows only while a click would actually move the camera.
            cmdLeftTop.Image = My.Resources.d_57
        End If
    End Sub

    Private Sub cmdLeftTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLeftTop.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdLeftTop.Image = My.Resources.e_57
        Else
            ' MouseHover fires after the pointer rests on the button, so the c_ image appears with
            ' a short delay rather than on entry.
            cmdLeftTop.Image = My.Resources.c_57
        End If
    End Sub

    Private Sub cmdLeftTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLeftTop.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
         Or SysInfo.CamCount < 1 _
         Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
         Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdLeftTop.Image = My.Resources.e_57
        Else
            ' On leave, the button returns to its a_ image, unless it is in the e_ state.
            cmdLeftTop.Image = My.Resources.a_57
        End If
    End Sub

    Private Sub cmdLeftTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLeftTop.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdLeftTop.Image = My.Resources.e_57
        Else
            ' Release returns to the c_ image, as the pointer is normally still over the button.
            cmdLeftTop.Image = My.Resources.c_57
        End If
    End Sub

    ''' <summary>
    ''' The same four-state image scheme as cmdLeftTop, using suffix 59.
    ''' </summary>
    Private Sub cmdTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTop.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdTop.Image = My.Resources.e_59
        Else
            cmdTop.Image = My.Resources.d_59
        End If
    End Sub

    Private Sub cmdTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTop.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdTop.Image = My.Resources.e_59
        Else
            cmdTop.Image = My.Resources.c_59
        End If
    End Sub

    Private Sub cmdTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTop.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdTop.Image = My.Resources.e_59
        Else
            cmdTop.Image = My.Resources.a_59
        End If
    End Sub

    Private Sub cmdTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTop.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdTop.Image = My.Resources.e_59
        Else
            cmdTop.Image = My.Resources.c_59
        End If
    End Sub

    ''' <summary>
    ''' The same image scheme for the up-right button, with suffix 62.
    ''' </summary>
    Private Sub cmdRightTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRightTop.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdRightTop.Image = My.Resources.e_62
        Else
            cmdRightTop.Image = My.Resources.d_62
        End If
    End Sub

    Private Sub cmdRightTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRightTop.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdRightTop.Image = My.Resources.e_62
        Else
            cmdRightTop.Image = My.Resources.c_62
        End If
    End Sub

    Private Sub cmdRightTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRightTop.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdRightTop.Image = My.Resources.e_62
        Else
            cmdRightTop.Image = My.Resources.a_62
        End If
    End Sub

    Private Sub cmdRightTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRightTop.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdRightTop.Image = My.Resources.e_62
        Else
            cmdRightTop.Image = My.Resources.c_62
        End If
    End Sub

    ''' <summary>
    ''' The same image scheme for the left button, with suffix 67.
    ''' </summary>
    Private Sub cmdLeft_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLeft.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdLeft.Image = My.Resources.e_67
        Else
            cmdLeft.Image = My.Resources.d_67
        End If
    End Sub

    Private Sub cmdLeft_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLeft.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdLeft.Image = My.Resources.e_67
        Else
            cmdLeft.Image = My.Resources.c_67
        End If
    End Sub

    Private Sub cmdLeft_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLeft.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdLeft.Image = My.Resources.e_67
        Else
            cmdLeft.Image = My.Resources.a_67
        End If
    End Sub

    Private Sub cmdLeft_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLeft.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdLeft.Image = My.Resources.e_67
        Else
            cmdLeft.Image = My.Resources.c_67
        End If
    End Sub

    ''' <summary>
    ''' The same image scheme for the home button, with suffix 68.
    ''' </summary>
    Private Sub cmdHome_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdHome.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdHome.Image = My.Resources.e_68
        Else
            cmdHome.Image = My.Resources.d_68
        End If
    End Sub

    Private Sub cmdHome_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHome.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdHome.Image = My.Resources.e_68
        Else
            cmdHome.Image = My.Resources.c_68
        End If
    End Sub

    Private Sub cmdHome_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHome.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdHome.Image = My.Resources.e_68
        Else
            cmdHome.Image = My.Resources.a_68
        End If
    End Sub

    Private Sub cmdHome_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdHome.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdHome.Image = My.Resources.e_68
        Else
            cmdHome.Image = My.Resources.c_68
        End If
    End Sub

    ''' <summary>
    ''' The right button uses suffix 69. Its release image is set by the MouseMove handler below
    ''' rather than by a MouseUp handler.
    ''' </summary>
    Private Sub cmdRight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRight.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdRight.Image = My.Resources.e_69
        Else
            cmdRight.Image = My.Resources.d_69
        End If

    End Sub

    Private Sub cmdRight_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRight.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdRight.Image = My.Resources.e_69
        Else
            cmdRight.Image = My.Resources.c_69
        End If
    End Sub

    Private Sub cmdRight_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRight.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
         Or SysInfo.CamCount < 1 _
         Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
         Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdRight.Image = My.Resources.e_69
        Else
            cmdRight.Image = My.Resources.a_69
        End If
    End Sub

    ''' <summary>
    ''' Runs on every pointer movement over the button, including right after a release. The c_69
    ''' image, or e_69 when blocked, is reassigned on each move event.
    ''' </summary>
    Private Sub cmdRight_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRight.MouseMove
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdRight.Image = My.Resources.e_69
        Else
            cmdRight.Image = My.Resources.c_69
        End If
    End Sub

    ''' <summary>
    ''' The same image scheme for the down-left button, with suffix 75, and the same guard as
    ''' cmdLeftBottom_Click.
    ''' </summary>
    Private Sub cmdLeftBottom_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdLeftBottom.Image = My.Resources.e_75
        Else
            cmdLeftBottom.Image = My.Resources.d_75
        End If
    End Sub

    Private Sub cmdLeftBottom_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdLeftBottom.Image = My.Resources.e_75
        Else
            cmdLeftBottom.Image = My.Resources.c_75
        End If
    End Sub

    ''' <summary>
    ''' Leaving restores the a_75 image, unless the guard puts the button in its e_75 state.
    ''' </summary>
    Private Sub cmdLeftBottom_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
         Or SysInfo.CamCount < 1 _
         Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
         Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdLeftBottom.Image = My.Resources.e_75
        Else
            cmdLeftBottom.Image = My.Resources.a_75
        End If
    End Sub

    Private Sub cmdLeftBottom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdLeftBottom.Image = My.Resources.e_75
        Else
            cmdLeftBottom.Image = My.Resources.c_75
        End If
    End Sub

    ''' <summary>
    ''' The down button uses suffix 76. It has pressed and hover handlers here, with the same guard
    ''' as cmdBottom_Click.
    ''' </summary>
    Private Sub cmdBottom_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdBottom.Image = My.Resources.e_76
        Else
            cmdBottom.Image = My.Resources.d_76
        End If
    End Sub

    ''' <summary>
    ''' The hover image c_76 appears only while a click on the down button would act.
    ''' </summary>
    Private Sub cmdBottom_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True _
        Or SysInfo.CamCount < 1 _
        Or CamInfo(SysInfo.ActiveCam).IsAssign = False _
        Or CamInfo(SysInfo.ActiveCam).SupportPT = False Then
            cmdBottom.Image = My.Resources.e_76
        Else
            cmdBottom.Image = My.Resources.c_76
        End If
    End Sub

#End Region

End Class
End Namespace
