' Part of the main form that pages the camera views, changes the active camera, applies settings
' and reacts to camera events. The Prev and Next click handlers read the active camera's list
' position from CamInfo(...).Index, work out a target position, turn it back into a camera number
' through m_iCamNo, call ChangeViewMode and then select the matching row in lvAllCameraStatus. The
' mouse handlers only swap the button images, using the same view-mode thresholds as the click
' handlers. The scan timer, viewport clicks and list timer all share SysInfo.ActiveCam,
' LastActiveCam and ScanIndex. The per-camera event handlers write status text keyed by each
' camera's list row.
#Const CHECK_OFF = True

Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Variable "


#End Region

#Region "Handle Mouse Down, up Icon"
    ''' <summary>
    ''' Moves the active camera back by one camera in 1X1 view, or back by one page in 2X2 and 3X3
    ''' view. Nothing changes when every camera already fits on one page, for example 4 or fewer
    ''' cameras in 2X2. The 4X4 view never pages.
    ''' </summary>
    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim iActiveTmp As Integer
        Dim iTmp, Cnt As Integer
        Dim iCol, iRow As Integer

        ' Setting and lock modes block paging. The image handlers below test the same two flags to
        ' show the disabled image.
        If SysInfo.SettingMode = False And SysInfo.LockMode = False Then

            Select Case SysInfo.ViewMode
                Case enumView._1X1
                    If SysInfo.CamCount > 1 Then
                        ' The old camera is saved before ActiveCam is overwritten, so the test at
                        ' the end can tell whether the selection really moved.
                        SysInfo.LastActiveCam = SysInfo.ActiveCam
                        iActiveTmp = CamInfo(SysInfo.ActiveCam).Index
                        iActiveTmp = iActiveTmp - 1
                        ' The position wraps to the last camera. With 5 cameras, position 0
                        ' becomes -1 and then 4.
                        If iActiveTmp < 0 Then iActiveTmp = SysInfo.CamCount - 1

                        ' m_iCamNo turns the list position back into a camera number, which may
                        ' differ from the position itself.
                        SysInfo.ActiveCam = m_iCamNo(iActiveTmp)

                        ' Calling ChangeViewMode with the unchanged mode redraws the current
                        ' layout around the new active camera.
                        ChangeViewMode(SysInfo.ViewMode)
                    End If

                Case enumView._2X2
                    If SysInfo.CamCount > 4 Then
                        SysInfo.LastActiveCam = SysInfo.ActiveCam

                        iActiveTmp = CamInfo(SysInfo.ActiveCam).Index
                        iTmp = iActiveTmp
                        ' Pages start at positions 0, 4, 8 and 12. From the first page the target
                        ' is the start of the last page, chosen by CamCount: 5–8 cameras give 4,
                        ' 9–12 give 8, and 13–16 give 12. From any other page the target is the
                        ' start of the page before it, so position 9 goes to 4.
                        If iTmp < 4 Then
                            Cnt = SysInfo.CamCount
                            If Cnt < 9 Then
                                iActiveTmp = 4
                            ElseIf Cnt < 13 Then
                                iActiveTmp = 8
                            ElseIf Cnt < 17 Then
                                iActiveTmp = 12
                            End If
                        ElseIf iTmp < 8 Then
                            iActiveTmp = 0
                        ElseIf iTmp < 12 Then
                            iActiveTmp = 4
                        ElseIf iTmp < 16 Then
                            iActiveTmp = 8
                        End If

                        SysInfo.ActiveCam = m_iCamNo(iActiveTmp)

                        ChangeViewMode(SysInfo.ViewMode)
                    End If

                Case enumView._3X3
                    If SysInfo.CamCount > 9 Then
                        SysInfo.LastActiveCam = SysInfo.ActiveCam

                        iActiveTmp = CamInfo(SysInfo.ActiveCam).Index
                        iTmp = iActiveTmp
                        ' The 3X3 view has only two pages, starting at 0 and 9, so going back just
                        ' swaps them: position 3 goes to 9, and position 12 goes to 0.
                        If iTmp < 9 Then
                            iActiveTmp = 9
                        ElseIf iTmp < 16 Then
                            iActiveTmp = 0
                        End If

                        SysInfo.ActiveCam = m_iCamNo(iActiveTmp)

                        ChangeViewMode(SysInfo.ViewMode)
                    End If

                Case enumView._4X4
                    'No Implement
            End Select

            ' The list row is selected only when the camera changed. The row is the new camera's
            ' list position, not its camera number.
            If SysInfo.ActiveCam <> SysInfo.LastActiveCam Then
                lvAllCameraStatus.Items.Item(CamInfo(SysInfo.ActiveCam).Index).Selected = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the pressed image only when paging can actually happen in this view mode. That means
    ''' more cameras than one page holds: over 1 for 1X1, over 4 for 2X2, over 9 for 3X3. Otherwise
    ''' it shows the disabled image, and 4X4 always shows it.
    ''' </summary>
    Private Sub cmdPrev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdPrev.MouseDown
        Dim iActiveTmp As Integer

        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdPrev.Image = My.Resources.e_38

            Exit Sub
        End If

        Select Case SysInfo.ViewMode
            Case enumView._1X1
                If SysInfo.CamCount > 1 Then
                    cmdPrev.Image = My.Resources.d_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._2X2
                If SysInfo.CamCount > 4 Then
                    cmdPrev.Image = My.Resources.d_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._3X3
                If SysInfo.CamCount > 9 Then
                    cmdPrev.Image = My.Resources.d_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._4X4
                cmdPrev.Image = My.Resources.e_38
        End Select

    End Sub

    ''' <summary>
    ''' Hover uses the same thresholds as the press handler but shows the hover image when paging is
    ''' possible.
    ''' </summary>
    Private Sub cmdPrev_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrev.MouseHover
        Dim iActiveTmp As Integer

        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdPrev.Image = My.Resources.e_38

            Exit Sub
        End If

        Select Case SysInfo.ViewMode
            Case enumView._1X1
                If SysInfo.CamCount > 1 Then
                    cmdPrev.Image = My.Resources.c_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._2X2
                If SysInfo.CamCount > 4 Then
                    cmdPrev.Image = My.Resources.c_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._3X3
                If SysInfo.CamCount > 9 Then
                    cmdPrev.Image = My.Resources.c_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._4X4
                cmdPrev.Image = My.Resources.e_38
        End Select

    End Sub

    ''' <summary>
    ''' Leaving the button restores the normal image, or the disabled image when paging is blocked
    ''' or impossible.
    ''' </summary>
    Private Sub cmdPrev_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrev.MouseLeave
        Dim iActiveTmp As Integer

        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdPrev.Image = My.Resources.e_38

            Exit Sub
        End If

        Select Case SysInfo.ViewMode
            Case enumView._1X1
                If SysInfo.CamCount > 1 Then
                    cmdPrev.Image = My.Resources.a_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._2X2
                If SysInfo.CamCount > 4 Then
                    cmdPrev.Image = My.Resources.a_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._3X3
                If SysInfo.CamCount > 9 Then
                    cmdPrev.Image = My.Resources.a_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._4X4
                cmdPrev.Image = My.Resources.e_38
        End Select

    End Sub

    ''' <summary>
    ''' Releasing the button restores the same image as leaving it, so a click ends on the normal or
    ''' disabled image.
    ''' </summary>
    Private Sub cmdPrev_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdPrev.MouseUp
        Dim iActiveTmp As Integer

        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdPrev.Image = My.Resources.e_38

            Exit Sub
        End If

        Select Case SysInfo.ViewMode
            Case enumView._1X1
                If SysInfo.CamCount > 1 Then
                    cmdPrev.Image = My.Resources.a_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._2X2
                If SysInfo.CamCount > 4 Then
                    cmdPrev.Image = My.Resources.a_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._3X3
                If SysInfo.CamCount > 9 Then
                    cmdPrev.Image = My.Resources.a_38
                Else
                    cmdPrev.Image = My.Resources.e_38
                End If
            Case enumView._4X4
                cmdPrev.Image = My.Resources.e_38
        End Select

    End Sub

    ''' <summary>
    ''' Mirrors cmdPrev_Click going forward. It has the same guards, the same saving of
    ''' LastActiveCam and the same list sync at the end.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim iActiveTmp As Integer
        Dim iTmp As Integer
        Dim iCol, iRow As Integer

        If SysInfo.SettingMode = False And SysInfo.LockMode = False Then

            Select Case SysInfo.ViewMode
                Case enumView._1X1
                    If SysInfo.CamCount > 1 Then
                        SysInfo.LastActiveCam = SysInfo.ActiveCam
                        iActiveTmp = CamInfo(SysInfo.ActiveCam).Index
                        iActiveTmp = iActiveTmp + 1
                        ' The position wraps to the first camera. With 5 cameras, position 4
                        ' becomes 5, which is greater than 4, so it becomes 0.
                        If iActiveTmp > (SysInfo.CamCount - 1) Then iActiveTmp = 0

                        SysInfo.ActiveCam = m_iCamNo(iActiveTmp)

                        ChangeViewMode(SysInfo.ViewMode)
                    End If

                Case enumView._2X2
                    If SysInfo.CamCount > 4 Then
                        SysInfo.LastActiveCam = SysInfo.ActiveCam

                        iActiveTmp = CamInfo(SysInfo.ActiveCam).Index
                        iTmp = iActiveTmp
                        ' Next steps to the start of the following page only when that page has
                        ' cameras; otherwise it wraps to 0. From page 0 it always goes to 4, since
                        ' this branch needs more than 4 cameras. From page 4 it goes to 8 only
                        ' with 9 or more cameras. From page 8 it goes to 12 only with 13 or more.
                        ' With 10 cameras, position 9 is on page 8, and 10 is below 13, so it
                        ' wraps to 0.
                        If iTmp < 4 Then
                            iActiveTmp = 4
                        ElseIf iTmp < 8 Then
                            If SysInfo.CamCount < 9 Then
                                iActiveTmp = 0
                            Else
                                iActiveTmp = 8
                            End If
                        ElseIf iTmp < 12 Then
                            If SysInfo.CamCount < 13 Then
                                iActiveTmp = 0
                            Else
                                iActiveTmp = 12
                            End If
                        ElseIf iTmp < 16 Then
                            iActiveTmp = 0
                        End If

                        SysInfo.ActiveCam = m_iCamNo(iActiveTmp)

                        ChangeViewMode(SysInfo.ViewMode)
                    End If

                Case enumView._3X3
                    If SysInfo.CamCount > 9 Then
                        SysInfo.LastActiveCam = SysInfo.ActiveCam

                        iActiveTmp = CamInfo(SysInfo.ActiveCam).Index
                        iTmp = iActiveTmp
                        ' With only two 3X3 pages, Next swaps pages exactly as Prev does.
                        If iTmp < 9 Then
                            iActiveTmp = 9
                        ElseIf iTmp < 16 Then
                            iActiveTmp = 0
                        End If
                        SysInfo.ActiveCam = m_iCamNo(iActiveTmp)

                        ChangeViewMode(SysInfo.ViewMode)
                    End If

                Case enumView._4X4
                    'No Implement
            End Select

            If SysInfo.ActiveCam <> SysInfo.LastActiveCam Then
                lvAllCameraStatus.Items.Item(CamInfo(SysInfo.ActiveCam).Index).Selected = True
            End If
        End If
    End Sub

    Private Sub cmdNext_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdNext.MouseDown
        Dim iActiveTmp As Integer

        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdNext.Image = My.Resources.e_40

            Exit Sub
        End If

        Select Case SysInfo.ViewMode
            Case enumView._1X1
                If SysInfo.CamCount > 1 Then
                    cmdNext.Image = My.Resources.d_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._2X2
                If SysInfo.CamCount > 4 Then
                    cmdNext.Image = My.Resources.d_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._3X3
                If SysInfo.CamCount > 9 Then
                    cmdNext.Image = My.Resources.d_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._4X4
                cmdNext.Image = My.Resources.e_40
        End Select

    End Sub

    Private Sub cmdNext_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.MouseHover
        Dim iActiveTmp As Integer

        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdNext.Image = My.Resources.e_40

            Exit Sub
        End If

        Select Case SysInfo.ViewMode
            Case enumView._1X1
                If SysInfo.CamCount > 1 Then
                    cmdNext.Image = My.Resources.c_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._2X2
                If SysInfo.CamCount > 4 Then
                    cmdNext.Image = My.Resources.c_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._3X3
                If SysInfo.CamCount > 9 Then
                    cmdNext.Image = My.Resources.c_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._4X4
                cmdNext.Image = My.Resources.e_40
        End Select

    End Sub

    Private Sub cmdNext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.MouseLeave
        Dim iActiveTmp As Integer

        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdNext.Image = My.Resources.e_40

            Exit Sub
        End If

        Select Case SysInfo.ViewMode
            Case enumView._1X1
                If SysInfo.CamCount > 1 Then
                    cmdNext.Image = My.Resources.a_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._2X2
                If SysInfo.CamCount > 4 Then
                    cmdNext.Image = My.Resources.a_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._3X3
                If SysInfo.CamCount > 9 Then
                    cmdNext.Image = My.Resources.a_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._4X4
                cmdNext.Image = My.Resources.e_40
        End Select

    End Sub

    Private Sub cmdNext_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdNext.MouseUp
        Dim iActiveTmp As Integer

        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdNext.Image = My.Resources.e_40

            Exit Sub
        End If

        Select Case SysInfo.ViewMode
            Case enumView._1X1
                If SysInfo.CamCount > 1 Then
                    cmdNext.Image = My.Resources.a_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._2X2
                If SysInfo.CamCount > 4 Then
                    cmdNext.Image = My.Resources.a_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._3X3
                If SysInfo.CamCount > 9 Then
                    cmdNext.Image = My.Resources.a_40
                Else
                    cmdNext.Image = My.Resources.e_40
                End If
            Case enumView._4X4
                cmdNext.Image = My.Resources.e_40
        End Select

    End Sub

#End Region

#Region "Button und Menu Click"

    ''' <summary>
    ''' Refuses a password entered without a user ID. An empty ID with an empty password passes, and
    ''' so does an ID with no password.
    ''' </summary>
    Private Sub btnApplyAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyAccount.Click
        'check user name and password
        If txtAdminPWD.Text <> "" And txtAdminID.Text = "" Then
            MsgBox(m_sMessage(8), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Values are stored in SysInfo first and then written to the settings file by
        ' WriteMainSettingFile.
        SysInfo.AdminID = txtAdminID.Text
        SysInfo.AdminPWD = txtAdminPWD.Text
        WriteMainSettingFile()

    End Sub

    ''' <summary>
    ''' The scan delay is kept in seconds, but the timer interval is in milliseconds. A delay of 5
    ''' becomes an interval of 5000.
    ''' </summary>
    Private Sub btnApplyOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyOther.Click

        SysInfo.ScanDelay = nudScanDelay.Value
        tmrScan.Interval = (SysInfo.ScanDelay * 1000)
        WriteMainSettingFile()

    End Sub

#End Region

#Region "Auto scan"
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached with AddHandler. Each
    ''' tick advances the active camera one list position, wrapping at CamCount.
    ''' </summary>
    Private Sub tmrScan_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SysInfo.ScanIndex += 1
        ' With 3 cameras, ScanIndex runs 0, 1, 2 and then 0 again.
        If SysInfo.ScanIndex >= SysInfo.CamCount Then SysInfo.ScanIndex = 0
        SysInfo.ActiveCam = m_iCamNo(SysInfo.ScanIndex)

        ' In full screen the full-screen form shows the camera and the list selection is left
        ' alone. Otherwise this form shows it, and the row at ScanIndex is selected directly,
        ' because ScanIndex is already a list position.
        If SysInfo.FullScreenMode = True Then
            Call frmFullScreen.ViewMode0(m_iCamNo(SysInfo.ScanIndex))
        Else
            Call ViewMode0(m_iCamNo(SysInfo.ScanIndex))

            lvAllCameraStatus.Items(SysInfo.ScanIndex).Selected = True
        End If

    End Sub


    ''' <summary>
    ''' A click on an unassigned viewport is ignored. LastActiveCam changes only when a different
    ''' camera was active, so clicking the active viewport keeps the previous camera. Source 0 makes
    ''' HandleActiveCamChange sync the list rather than redraw the view.
    ''' </summary>
    Private Sub vpCam0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(0).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 0 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 0
        HandleActiveCamChange(0, 0)

    End Sub

    ''' <summary>
    ''' Same steps as the camera 0 handler, for viewport camera 1. Like the other vpCam handlers it
    ''' has no Handles clause.
    ''' </summary>
    Private Sub vpCam1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(1).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 1 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 1
        HandleActiveCamChange(1, 0)

    End Sub

    Private Sub vpCam2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(2).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 2 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 2
        HandleActiveCamChange(2, 0)

    End Sub

    Private Sub vpCam3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(3).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 3 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 3
        HandleActiveCamChange(3, 0)

    End Sub

    Private Sub vpCam4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(4).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 4 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 4
        HandleActiveCamChange(4, 0)

    End Sub

    Private Sub vpCam5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(5).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 5 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 5
        HandleActiveCamChange(5, 0)

    End Sub

    Private Sub vpCam6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(6).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 6 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 6
        HandleActiveCamChange(6, 0)

    End Sub

    Private Sub vpCam7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(7).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 7 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 7
        HandleActiveCamChange(7, 0)

    End Sub

    Private Sub vpCam8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(8).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 8 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 8
        HandleActiveCamChange(8, 0)

    End Sub

    Private Sub vpCam9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(9).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 9 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 9
        HandleActiveCamChange(9, 0)

    End Sub

    Private Sub vpCam10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(10).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 10 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 10
        HandleActiveCamChange(10, 0)

    End Sub

    Private Sub vpCam11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(11).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 11 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 11
        HandleActiveCamChange(11, 0)

    End Sub

    Private Sub vpCam12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(12).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 12 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 12
        HandleActiveCamChange(12, 0)

    End Sub

    Private Sub vpCam13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(13).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 13 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 13
        HandleActiveCamChange(13, 0)

    End Sub

    Private Sub vpCam14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(14).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 14 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 14
        HandleActiveCamChange(14, 0)

    End Sub

    ''' <summary>
    ''' The last of the fixed viewport handlers. It reads CamInfo(15), so CamInfo must hold at least
    ''' 16 entries.
    ''' </summary>
    Private Sub vpCam15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CamInfo(15).IsAssign = False Then Exit Sub

        If SysInfo.ActiveCam <> 15 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
        SysInfo.ActiveCam = 15
        HandleActiveCamChange(15, 0)

    End Sub

    ''' <summary>
    ''' iSource 0 means the list path: it selects the list row of SysInfo.ActiveCam, which callers
    ''' have already set to iCam. iSource 1 means the viewport path: it draws the active border and
    ''' redraws the current view. Any other value skips both, and every call ends by refreshing
    ''' iCam's status.
    ''' </summary>
    Private Sub HandleActiveCamChange(ByVal iCam As Integer, ByVal iSource As Integer)

        '0-Cam list
        '1-Viewport
        Select Case iSource
            Case 0  'cam list
                ' With no cameras there is no list row to select, so the selection step is
                ' skipped.
                If SysInfo.CamCount > 0 Then
                    lvAllCameraStatus.Items.Item(CamInfo(SysInfo.ActiveCam).Index).Selected = True
                End If

            Case 1  'viewport
                PutActiveBorder(iCam)
                Call ChangeViewMode(SysInfo.ViewMode)
        End Select
        Call RefreshCamStatus(iCam)

    End Sub
#End Region

#Region "All Camera Event"
    ''' <summary>
    ''' Keeps the list selection on the active camera's row. If that row index lies past the end of
    ''' the list, it selects the first row and makes that row's camera active. Any error jumps to L0
    ''' and the tick ends quietly.
    ''' </summary>
    Private Sub tmrList_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo L0

        If lvAllCameraStatus.Items.Count > 0 Then
            ' With 3 rows and an active index of 5, the test 5 <= 2 fails, so row 0 is selected.
            If CamInfo(SysInfo.ActiveCam).Index <= (lvAllCameraStatus.Items.Count - 1) Then
                lvAllCameraStatus.Items(CamInfo(SysInfo.ActiveCam).Index).Selected = True
            Else
                lvAllCameraStatus.Items(0).Selected = True
                SysInfo.ActiveCam = m_iCamNo(0)
            End If
        End If

        Exit Sub

L0:

    End Sub

    ''' <summary>
    ''' param1 chooses the event kind and param2 the detail. Status text is keyed by
    ''' CamInfo(0).Index, the camera's list row. Once m_bClose is set the handler does nothing.
    ''' </summary>
    Private Sub Cam0_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam0.CameraEvent
        Dim iTmp As Integer

        If m_bClose Then Exit Sub

        If e.param1 = 1 Then 'Record event
            ' When the disk is full, both the manual and scheduled record flags are cleared. The
            ' record button image is reset only if this camera is the active one.
            If e.param2 = 1 Then 'disk full
                PutStatusText(CamInfo(0).Index, "Record", "DiskFull")
                CamInfo(0).IsRecord = False
                CamInfo(0).IsScheduleRecord = False
                If SysInfo.ActiveCam = 0 Then cmdRecord.Image = My.Resources._002_a
            ElseIf e.param2 = 2 Then    'change file
                ' Codes 2 and 3 both go to HandleChangeFile, and the second argument tells them
                ' apart: 0 for code 2 and 1 for code 3.
                HandleChangeFile(0, 0)
            ElseIf e.param2 = 3 Then    'change file but possible scheduling
                HandleChangeFile(0, 1)
            End If
        End If

        If e.param1 = 2 Then 'Record Send Mail done
            ' The mail settings all come from SysInfo, and the attachment is temp.jpg in the
            ' application folder.
            iTmp = Cam(0).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then    'Webcam Send Mail done
            ' When param2 is 1, the handler waits 100 ms before clearing IsSendMail.
            If e.param2 = 1 Then Sleep(100)
            CamInfo(0).IsSendMail = False
        End If

        If e.param1 = 4 Then    'lan link
            ' Only param2 values 0, 1 and 2 change the link status; any other value leaves it as
            ' it was.
            If e.param2 = 0 Then 'active down
                PutStatusText(CamInfo(0).Index, "Link", "On")
            ElseIf e.param2 = 1 Then 'active up
                PutStatusText(CamInfo(0).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then    'unauthorized
                PutStatusText(CamInfo(0).Index, "Link", "Unau")
            End If
        End If

        If e.param1 = 5 Then    'trigger in
            ' Any param2 other than 0 is reported as High.
            If e.param2 = 0 Then 'Low
                PutStatusText(CamInfo(0).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(0).Index, "TrigIn", "High")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles camera 1 the same way, through CamInfo(1) and Cam(1). The one difference is that it
    ''' clears IsSendMail without the 100 ms wait.
    ''' </summary>
    Private Sub Cam1_CameraEvent(ByVal sender As Object, ByVal e As AxULVIEWACTIVEXLib._IULVEvents_CameraEventEvent) Handles Cam1.CameraEvent
        Dim iTmp As Integer

        If m_bClose Then Exit Sub

        If e.param1 = 1 Then 'Record event
            ' On disk full, recording stops for camera 1 in both its manual and scheduled forms.
            ' The record button is reset only while camera 1 is active.
            If e.param2 = 1 Then 'disk full
                PutStatusText(CamInfo(1).Index, "Record", "DiskFull")
                CamInfo(1).IsRecord = False
                CamInfo(1).IsScheduleRecord = False
                If SysInfo.ActiveCam = 1 Then cmdRecord.Image = My.Resources._002_a
            ElseIf e.param2 = 2 Then    'change file
                HandleChangeFile(1, 0)
            ElseIf e.param2 = 3 Then    'change file but possible scheduling
                HandleChangeFile(1, 1)
            End If
        End If

        If e.param1 = 2 Then 'Record Send Mail done
            ' Uses the same SysInfo mail settings and temp.jpg attachment as camera 0.
            iTmp = Cam(1).SendEMail(SysInfo.MailHost, SysInfo.MailFrom, SysInfo.MailTo, SysInfo.MailID, SysInfo.MailPWD, My.Application.Info.DirectoryPath & "\temp.jpg", SysInfo.MailSubject)
        End If

        If e.param1 = 3 Then    'Webcam Send Mail done
            CamInfo(1).IsSendMail = False
        End If

        If e.param1 = 4 Then    'lan link
            If e.param2 = 0 Then 'active down
                PutStatusText(CamInfo(1).Index, "Link", "On")
            ElseIf e.param2 = 1 Then 'active up
                PutStatusText(CamInfo(1).Index, "Link", "Conn")
            ElseIf e.param2 = 2 Then    'unauthorized
                PutStatusText(CamInfo(1).Index, "Link", "Unau")
            End If
        End If

        If e.param1 = 5 Then    'trigger in
            ' As with camera 0, any nonzero param2 is shown as High.
            If e.param2 = 0 Then 'Low
                PutStatusText(CamInfo(1).Index, "TrigIn", "Low")
            Else
                PutStatusText(CamInfo(1).Index, "TrigIn", "High")
            End If
        End If

    End Sub

#End Region

End Class
End Namespace
