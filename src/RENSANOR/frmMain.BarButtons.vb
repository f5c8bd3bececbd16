' Handles the clicks and mouse events of the main form's toolbar buttons. Each button swaps its
' image among resource variants for resting, hover and pressed states, and shows its e-series
' image while SysInfo.SettingMode or SysInfo.LockMode is set; the Click handlers then do nothing.
' The Click handlers change shared SysInfo state: recording for the active camera or for all
' listed cameras, locking through frmLogin, the view layout through ViewMode and tmrScan,
' full-screen display and snapshots. Camera loops go from list position to camera number through
' m_iCamNo. cmdLock_Click and cmdLock_MouseUp share m_bBypassButton, and cmdRecord and
' cmdAllRecord share IsAllRecord.
Namespace RENSANOR
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four cmdPlay handlers only change the image: a_5 at rest, c_5 on hover, d_5 while
    ''' pressed, and e_5 whenever setting or lock mode is on.
    ''' </summary>
    Private Sub cmdPlay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdPlay.MouseDown
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPlay.Image = My.Resources.e_5

        Else
            cmdPlay.Image = My.Resources.d_5

        End If
    End Sub

    Private Sub cmdPlay_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPlay.MouseHover
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPlay.Image = My.Resources.e_5

        Else
            cmdPlay.Image = My.Resources.c_5

        End If

    End Sub


    Private Sub cmdPlay_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPlay.MouseLeave
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPlay.Image = My.Resources.e_5

        Else
            cmdPlay.Image = My.Resources.a_5

        End If

    End Sub

    ''' <summary>
    ''' Release goes back to the resting a_5 image even though the cursor is still over the button,
    ''' unlike cmdSnapshot and cmdScan, which go back to their hover image.
    ''' </summary>
    Private Sub cmdPlay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdPlay.MouseUp
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            cmdPlay.Image = My.Resources.e_5

        Else
            cmdPlay.Image = My.Resources.a_5

        End If

    End Sub

    ''' <summary>
    ''' Flips SysInfo.IsAllRecord, then starts or stops recording for every listed camera. The
    ''' button image is set here rather than on mouse-up, which is why cmdAllRecord_MouseDown and
    ''' MouseUp leave the image alone outside setting and lock mode.
    ''' </summary>
    Private Sub cmdAllRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllRecord.Click
        Dim iSelect As Integer
        Dim bRet As Boolean

        If SysInfo.SettingMode = False And SysInfo.LockMode = False Then
            If SysInfo.IsAllRecord = True Then
                SysInfo.IsAllRecord = False
                cmdAllRecord.Image = My.Resources.c_9

            Else
                SysInfo.IsAllRecord = True
                cmdAllRecord.Image = My.Resources.d1_9

            End If

            ' iSelect is a list position and m_iCamNo(iSelect) is the camera number it maps to.
            ' For example, with CamCount = 3 and m_iCamNo = {5, 2, 7}, cameras 5, 2 and 7 are
            ' handled in that order, and if ActiveCam is 2 the cmdRecord image changes on the
            ' second pass.
            For iSelect = 0 To SysInfo.CamCount - 1
                If SysInfo.IsAllRecord = True Then

                    ' When starting, only CheckOneCameraRecordSpace gates each camera. The recycle
                    ' and folder-space checks that cmdRecord_Click makes are not made here.
                    bRet = CheckOneCameraRecordSpace(CInt(m_iCamNo(iSelect)))


                    If bRet = True Then
                        CamStartRecord(CInt(m_iCamNo(iSelect)), 0, 0, 0)

                        ' Keeps the single-camera cmdRecord image in step with whatever just
                        ' happened to the active camera.
                        If CInt(m_iCamNo(iSelect)) = SysInfo.ActiveCam Then
                            cmdRecord.Image = My.Resources._002_b
                        End If
                    Else
                        ' The status row is chosen by list position iSelect, while cmdRecord_Click
                        ' passes CamInfo(...).Index for the same kind of message.
                        PutStatusText(iSelect, "Record", "DiskFull")
                    End If
                Else
                    ' Stopping is requested for each mapped camera, whether or not that camera was
                    ' recording.
                    CamStopRecord(CInt(m_iCamNo(iSelect)), 0, 0, 0)

                    If CInt(m_iCamNo(iSelect)) = SysInfo.ActiveCam Then
                        cmdRecord.Image = My.Resources._002_a
                    End If
                End If
            Next
        End If
    End Sub
    Private Sub cmdAllRecord_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllRecord.EnabledChanged

    End Sub

    ''' <summary>
    ''' In normal mode the pressed image is left alone so that the image chosen by
    ''' cmdAllRecord_Click is not replaced.
    ''' </summary>
    Private Sub cmdAllRecord_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAllRecord.MouseDown
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            If SysInfo.IsAllRecord = True Then
                cmdAllRecord.Image = My.Resources.e1_9
            Else
                cmdAllRecord.Image = My.Resources.e_9
            End If

        Else
        End If

    End Sub

    ''' <summary>
    ''' The "1" variants (e1_9, d1_9, b1_9) stand for IsAllRecord = True and the plain ones for
    ''' False. Hover shows d1_9 or c_9 outside the locked modes.
    ''' </summary>
    Private Sub cmdAllRecord_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAllRecord.MouseHover
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            If SysInfo.IsAllRecord = True Then
                cmdAllRecord.Image = My.Resources.e1_9
            Else
                cmdAllRecord.Image = My.Resources.e_9
            End If
        Else
            If SysInfo.IsAllRecord = True Then
                cmdAllRecord.Image = My.Resources.d1_9
            Else
                cmdAllRecord.Image = My.Resources.c_9
            End If
        End If


    End Sub

    ''' <summary>
    ''' On leave the resting image is b1_9 while all-record is on, and a_9 otherwise.
    ''' </summary>
    Private Sub cmdAllRecord_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAllRecord.MouseLeave
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            If SysInfo.IsAllRecord = True Then
                cmdAllRecord.Image = My.Resources.e1_9
            Else
                cmdAllRecord.Image = My.Resources.e_9
            End If
        Else
            If SysInfo.IsAllRecord = True Then
                cmdAllRecord.Image = My.Resources.b1_9
            Else
                cmdAllRecord.Image = My.Resources.a_9
            End If
        End If


    End Sub

    ''' <summary>
    ''' As with MouseDown, a normal-mode release leaves the image from the Click handler in place,
    ''' because Click fires before MouseUp.
    ''' </summary>
    Private Sub cmdAllRecord_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAllRecord.MouseUp
        If SysInfo.SettingMode Or SysInfo.LockMode Then
            If SysInfo.IsAllRecord = True Then
                cmdAllRecord.Image = My.Resources.e1_9
            Else
                cmdAllRecord.Image = My.Resources.e_9
            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' Only SettingMode blocks this handler, because LockMode is the state it toggles; the button
    ''' must still work while locked so that the form can be unlocked.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click

        If SysInfo.SettingMode = False Then
            If SysInfo.LockMode = True Then


                ' When an AdminID is set, unlocking needs a successful frmLogin dialog; when it is
                ' empty, the form unlocks straight away.
                If SysInfo.AdminID <> "" Then

                    ' LoginWnd is cleared before the modal dialog so that a value left from an
                    ' earlier login cannot unlock the form. The code treats LoginWnd = True after
                    ' the dialog closes as success. The fields are cleared so the dialog opens
                    ' empty.
                    SysInfo.LoginMode = 0
                    SysInfo.LoginWnd = False
                    frmLogin.txtUserName.Text = ""
                    frmLogin.txtPwd.Text = ""
                    ' The MouseUp for this click arrives after the modal dialog closes. This flag
                    ' makes cmdLock_MouseUp skip its c_7 image once, so the a_7 or b_7 image set
                    ' below stays.
                    m_bBypassButton = True
                    frmLogin.ShowDialog()

                    If SysInfo.LoginWnd = True Then
                        SysInfo.LockMode = False
                        LockButton(True)
                        lvAllCameraStatus.Focus()
                    End If

                    ' If the login failed, LockMode is still True and the locked resting image b_7
                    ' is restored.
                    If SysInfo.LockMode = True Then
                        cmdLock.Image = My.Resources.b_7
                    Else
                        cmdLock.Image = My.Resources.a_7
                    End If
                Else
                    ' In this path m_bBypassButton is not set, so the following MouseUp shows c_7.
                    SysInfo.LockMode = False
                    LockButton(True)
                    lvAllCameraStatus.Focus()
                End If

            Else
                ' Locking sets no image here; the following MouseUp sees LockMode = True and shows
                ' d_7. LockButton gets False when locking and True when unlocking.
                SysInfo.LockMode = True
                LockButton(False)

            End If
        End If

    End Sub

    Private Sub cmdLock_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.EnabledChanged

    End Sub

    ''' <summary>
    ''' SettingMode takes priority over lock state. While locked the button uses d_7 (pressed or
    ''' hover) and b_7 (rest), and while unlocked it uses c_7 and a_7.
    ''' </summary>
    Private Sub cmdLock_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLock.MouseDown
        If SysInfo.SettingMode = True Then
            cmdLock.Image = My.Resources.e_7
        ElseIf SysInfo.LockMode = True Then
            cmdLock.Image = My.Resources.d_7
        Else
            cmdLock.Image = My.Resources.c_7

        End If

    End Sub

    Private Sub cmdLock_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLock.MouseHover
        If SysInfo.SettingMode = True Then
            cmdLock.Image = My.Resources.e_7
        ElseIf SysInfo.LockMode = True Then
            cmdLock.Image = My.Resources.d_7
        Else
            cmdLock.Image = My.Resources.c_7

        End If

    End Sub

    Private Sub cmdLock_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLock.MouseLeave
        If SysInfo.SettingMode = True Then
            cmdLock.Image = My.Resources.e_7
        ElseIf SysInfo.LockMode = True Then
            cmdLock.Image = My.Resources.b_7
        Else
            cmdLock.Image = My.Resources.a_7

        End If

    End Sub

    Private Sub cmdLock_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLock.MouseUp
        If SysInfo.SettingMode = True Then
            cmdLock.Image = My.Resources.e_7
        ElseIf SysInfo.LockMode = True Then
            cmdLock.Image = My.Resources.d_7
        Else
            ' Consumes the one-shot flag set by cmdLock_Click after a successful login, so the a_7
            ' set there is not replaced by c_7.
            If m_bBypassButton = True Then
                m_bBypassButton = False
            Else
                cmdLock.Image = My.Resources.c_7
            End If


        End If

    End Sub

    ''' <summary>
    ''' cmdViewMode4 selects ViewMode 1, cmdViewMode9 selects 2 and cmdViewMode16 selects 3; mode 4
    ''' is the scan mode set by cmdScan_Click.
    ''' </summary>
    Private Sub cmdViewMode4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewMode4.Click
        If SysInfo.SettingMode = False And SysInfo.LockMode = False Then
            If SysInfo.ViewMode = 4 Then  '如果是Scan, 而要換其他的, 則要STOP
                ' Leaving scan makes the first listed camera both active and last-active. If that
                ' camera has IsTalk set, AudioTalk is called on it.
                SysInfo.ActiveCam = CInt(m_iCamNo(0))
                SysInfo.LastActiveCam = CInt(m_iCamNo(0))
                If CamInfo(SysInfo.ActiveCam).IsTalk Then
                    Cam(SysInfo.ActiveCam).AudioTalk()
                End If

            End If

            SysInfo.ViewMode = 1
            ' tmrScan is disabled on every layout change, not only when leaving scan, before
            ' ChangeViewMode redraws the views.
            tmrScan.Enabled = False
            ChangeViewMode(SysInfo.ViewMode)

            ' Called after ViewMode is updated so the selector buttons reflect the new mode.
            RefreshViewSelectBtnStatus()
        End If


    End Sub

    Private Sub cmdViewMode4_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewMode4.EnabledChanged

    End Sub

    ''' <summary>
    ''' Images follow the same pattern as cmdPlay, with e_18, d_18, c_18 and a_18; release returns
    ''' to the resting a_18.
    ''' </summary>
    Private Sub cmdViewMode4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode4.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode4.Image = My.Resources.e_18
        Else
            cmdViewMode4.Image = My.Resources.d_18
        End If


    End Sub

    Private Sub cmdViewMode4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode4.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode4.Image = My.Resources.e_18
        Else
            cmdViewMode4.Image = My.Resources.c_18
        End If


    End Sub

    Private Sub cmdViewMode4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode4.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode4.Image = My.Resources.e_18
        Else
            cmdViewMode4.Image = My.Resources.a_18
        End If

    End Sub

    Private Sub cmdViewMode4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode4.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode4.Image = My.Resources.e_18
        Else
            cmdViewMode4.Image = My.Resources.a_18
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as cmdViewMode4_Click, but selects ViewMode 2.
    ''' </summary>
    Private Sub cmdViewMode9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewMode9.Click
        If SysInfo.SettingMode = False And SysInfo.LockMode = False Then
            If SysInfo.ViewMode = 4 Then  '如果是Scan, 而要換其他的, 則要STOP
                SysInfo.ActiveCam = CInt(m_iCamNo(0))
                SysInfo.LastActiveCam = CInt(m_iCamNo(0))
                If CamInfo(SysInfo.ActiveCam).IsTalk Then
                    Cam(SysInfo.ActiveCam).AudioTalk()
                End If

            End If

            SysInfo.ViewMode = 2
            tmrScan.Enabled = False
            ChangeViewMode(SysInfo.ViewMode)

            RefreshViewSelectBtnStatus()
        End If


    End Sub

    Private Sub cmdViewMode9_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewMode9.EnabledChanged

    End Sub

    ''' <summary>
    ''' Uses the image set e_20, d_20, c_20 and a_20, in the same roles as cmdViewMode4.
    ''' </summary>
    Private Sub cmdViewMode9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode9.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode9.Image = My.Resources.e_20
        Else
            cmdViewMode9.Image = My.Resources.d_20
        End If


    End Sub

    Private Sub cmdViewMode9_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode9.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode9.Image = My.Resources.e_20
        Else
            cmdViewMode9.Image = My.Resources.c_20
        End If


    End Sub

    Private Sub cmdViewMode9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode9.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode9.Image = My.Resources.e_20
        Else
            cmdViewMode9.Image = My.Resources.a_20
        End If

    End Sub

    Private Sub cmdViewMode9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode9.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode9.Image = My.Resources.e_20
        Else
            cmdViewMode9.Image = My.Resources.a_20
        End If

    End Sub

    ''' <summary>
    ''' Same sequence as cmdViewMode4_Click, but selects ViewMode 3.
    ''' </summary>
    Private Sub cmdViewMode16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewMode16.Click
        If SysInfo.SettingMode = False And SysInfo.LockMode = False Then
            If SysInfo.ViewMode = 4 Then  '如果是Scan, 而要換其他的, 則要STOP
                SysInfo.ActiveCam = CInt(m_iCamNo(0))
                SysInfo.LastActiveCam = CInt(m_iCamNo(0))
                If CamInfo(SysInfo.ActiveCam).IsTalk Then
                    Cam(SysInfo.ActiveCam).AudioTalk()
                End If
            End If

            SysInfo.ViewMode = 3
            tmrScan.Enabled = False
            ChangeViewMode(SysInfo.ViewMode)
            RefreshViewSelectBtnStatus()

        End If

    End Sub

    Private Sub cmdViewMode16_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewMode16.EnabledChanged

    End Sub

    ''' <summary>
    ''' Uses the image set e_26, d_26, c_26 and a_26, in the same roles as the other view buttons.
    ''' </summary>
    Private Sub cmdViewMode16_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode16.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode16.Image = My.Resources.e_26
        Else
            cmdViewMode16.Image = My.Resources.d_26
        End If


    End Sub

    Private Sub cmdViewMode16_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode16.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode16.Image = My.Resources.e_26
        Else
            cmdViewMode16.Image = My.Resources.c_26
        End If
    End Sub

    Private Sub cmdViewMode16_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewMode16.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode16.Image = My.Resources.e_26
        Else
            cmdViewMode16.Image = My.Resources.a_26
        End If

    End Sub

    Private Sub cmdViewMode16_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewMode16.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewMode16.Image = My.Resources.e_26
        Else
            cmdViewMode16.Image = My.Resources.a_26
        End If

    End Sub

    ''' <summary>
    ''' Passes the current ViewMode to frmFullScreen and then hides the main form. The form is
    ''' hidden rather than closed, so SysInfo, tmrScan and the camera objects stay as they were.
    ''' </summary>
    Private Sub cmdViewModeFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewModeFull.Click
        If SysInfo.SettingMode = False And SysInfo.LockMode = False Then

            SysInfo.FullScreenMode = True

            frmFullScreen.Visible = True
            frmFullScreen.PutViewHWnd(1)
            frmFullScreen.ChangeViewMode(SysInfo.ViewMode)
            frmFullScreen.Show()
            Me.Visible = False
        End If

    End Sub

    Private Sub cmdViewModeFull_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewModeFull.EnabledChanged

    End Sub

    ''' <summary>
    ''' Uses the image set e_27, d_27, c_27 and a_27, in the same roles as the view buttons.
    ''' </summary>
    Private Sub cmdViewModeFull_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewModeFull.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewModeFull.Image = My.Resources.e_27
        Else
            cmdViewModeFull.Image = My.Resources.d_27
        End If


    End Sub

    Private Sub cmdViewModeFull_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewModeFull.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewModeFull.Image = My.Resources.e_27
        Else
            cmdViewModeFull.Image = My.Resources.c_27
        End If

    End Sub

    Private Sub cmdViewModeFull_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewModeFull.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewModeFull.Image = My.Resources.e_27
        Else
            cmdViewModeFull.Image = My.Resources.a_27
        End If

    End Sub

    Private Sub cmdViewModeFull_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdViewModeFull.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdViewModeFull.Image = My.Resources.e_27
        Else
            cmdViewModeFull.Image = My.Resources.a_27
        End If

    End Sub

    ''' <summary>
    ''' Toggles scan mode (ViewMode 4). Turning scan off sets ViewMode 0, not the mode that was
    ''' active before; for example, going 2 → scan → off ends in mode 0.
    ''' </summary>
    Private Sub cmdScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScan.Click
        Dim iSelect As Integer

        If SysInfo.SettingMode = False And SysInfo.LockMode = False Then
            If SysInfo.ViewMode <> 4 Then '如果不是SCAN

                ' Scan needs at least two cameras; with one or none, m_sMessage(13) is shown and
                ' the mode is unchanged.
                If SysInfo.CamCount > 1 Then
                    ' Audio talk is stopped on the fixed slots 0 to 15 by indexing Cam directly,
                    ' whatever CamCount is.
                    For iSelect = 0 To 15
                        Cam(iSelect).StopAudioTalk()
                    Next

                    SysInfo.ViewMode = 4
                    ' Scanning starts at list position 0. ViewMode0 shows that camera alone, and
                    ' tmrScan is then enabled to move through the list.
                    SysInfo.ScanIndex = 0
                    SysInfo.ActiveCam = m_iCamNo(SysInfo.ScanIndex)
                    ViewMode0(CInt(m_iCamNo(SysInfo.ScanIndex)))
                    tmrScan.Enabled = True

                    PutActiveBorder(SysInfo.ActiveCam)
                    ' The list-view row is chosen by the same list position used for m_iCamNo.
                    lvAllCameraStatus.Items(SysInfo.ScanIndex).Selected = True

                    cmdScan.Image = My.Resources.d_34

                Else
                    MsgBox(m_sMessage(13), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If

            Else '如果已是scan mode

                SysInfo.ViewMode = 0
                tmrScan.Enabled = False
                ChangeViewMode(SysInfo.ViewMode)

            End If

            ' Runs for both the start and stop branches, and also after the too-few-cameras
            ' message.
            RefreshViewSelectBtnStatus()
        End If


    End Sub

    Private Sub cmdScan_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScan.EnabledChanged

    End Sub

    ''' <summary>
    ''' With one camera or none, the button shows e_34 just as in setting or lock mode. During scan
    ''' it uses d_34 (pressed, hover and release) and b_34 at rest; otherwise it uses c_34 and a_34.
    ''' </summary>
    Private Sub cmdScan_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdScan.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdScan.Image = My.Resources.e_34
        ElseIf SysInfo.CamCount > 1 Then
            If SysInfo.ViewMode = 4 Then
                cmdScan.Image = My.Resources.d_34
            Else
                cmdScan.Image = My.Resources.c_34
            End If
        Else
            cmdScan.Image = My.Resources.e_34

        End If

    End Sub

    Private Sub cmdScan_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScan.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdScan.Image = My.Resources.e_34
        ElseIf SysInfo.CamCount > 1 Then
            If SysInfo.ViewMode = 4 Then
                cmdScan.Image = My.Resources.d_34
            Else
                cmdScan.Image = My.Resources.c_34
            End If
        Else
            cmdScan.Image = My.Resources.e_34

        End If


    End Sub

    Private Sub cmdScan_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScan.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdScan.Image = My.Resources.e_34
        ElseIf SysInfo.CamCount > 1 Then
            If SysInfo.ViewMode = 4 Then
                cmdScan.Image = My.Resources.b_34
            Else
                cmdScan.Image = My.Resources.a_34
            End If
        Else
            cmdScan.Image = My.Resources.e_34

        End If

    End Sub

    Private Sub cmdScan_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdScan.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Then
            cmdScan.Image = My.Resources.e_34
        ElseIf SysInfo.CamCount > 1 Then
            If SysInfo.ViewMode = 4 Then
                cmdScan.Image = My.Resources.d_34
            Else
                cmdScan.Image = My.Resources.c_34
            End If
        Else
            cmdScan.Image = My.Resources.e_34

        End If
    End Sub


    ''' <summary>
    ''' The guard uses And, which does not short-circuit, so CamInfo(SysInfo.ActiveCam).IsAssign is
    ''' evaluated even when an earlier condition is False.
    ''' </summary>
    Private Sub cmdSnapshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSnapshot.Click
        Dim sPath As String
        Dim sFolder As String
        Dim sSnapshotPath As String

        If SysInfo.SettingMode = False And SysInfo.LockMode = False And SysInfo.CamCount > 0 And CamInfo(SysInfo.ActiveCam).IsAssign Then

            ' Makes sure the record path ends in a backslash. For example, "D:\Rec" becomes
            ' "D:\Rec\" and "D:\Rec\" stays as it is.
            sPath = SysInfo.RecordPath.Substring(SysInfo.RecordPath.Length - 1)

            If sPath <> "\" Then
                sPath = SysInfo.RecordPath & "\"
            Else
                sPath = SysInfo.RecordPath
            End If
            ' Strips the trailing backslash again, giving "D:\Rec" in both cases.
            sFolder = Mid(sPath, 1, sPath.Length - 1)


            If My.Computer.FileSystem.DirectoryExists(sFolder) Then
                My.Computer.FileSystem.CreateDirectory(sFolder)
            End If

            ' Each camera gets its own folder named host_port. For example, RemoteHost "cam1" with
            ' port 80 gives "D:\Rec\cam1_80\SnapshotFile".
            sSnapshotPath = sFolder & "\" & Cam(SysInfo.ActiveCam).RemoteHost & "_" & Cam(SysInfo.ActiveCam).RemotePort.ToString & "\SnapshotFile"

            If Not My.Computer.FileSystem.DirectoryExists(sSnapshotPath) Then
                ' My.Computer.FileSystem.CreateDirectory also creates any missing parent folders,
                ' so the host_port folder is created here too.
                My.Computer.FileSystem.CreateDirectory(sSnapshotPath)
            End If

            ' Only the folder is passed; Cam chooses the file name.
            Cam(SysInfo.ActiveCam).SnapShot(sSnapshotPath)
        End If

    End Sub

    ''' <summary>
    ''' Shows _001_e when setting or lock mode is on or there are no cameras. Otherwise it uses
    ''' _001_d pressed, _001_c on hover and release, and _001_a at rest.
    ''' </summary>
    Private Sub cmdSnapshot_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSnapshot.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdSnapshot.Image = My.Resources._001_e
        Else
            cmdSnapshot.Image = My.Resources._001_d
        End If
    End Sub

    Private Sub cmdSnapshot_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSnapshot.MouseHover
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdSnapshot.Image = My.Resources._001_e
        Else
            cmdSnapshot.Image = My.Resources._001_c
        End If

    End Sub

    Private Sub cmdSnapshot_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSnapshot.MouseLeave
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdSnapshot.Image = My.Resources._001_e
        Else
            cmdSnapshot.Image = My.Resources._001_a
        End If


    End Sub

    Private Sub cmdSnapshot_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSnapshot.MouseUp
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdSnapshot.Image = My.Resources._001_e
        Else
            cmdSnapshot.Image = My.Resources._001_c
        End If

    End Sub

    ''' <summary>
    ''' Toggles recording for the active camera only, and only if that camera is assigned.
    ''' </summary>
    Private Sub cmdRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecord.Click
        Dim bRet As Boolean
        Dim iIndex As Integer
        Dim bRecordFlag As Boolean

        If SysInfo.SettingMode = False And SysInfo.LockMode = False And SysInfo.CamCount > 0 Then

            If CamInfo(SysInfo.ActiveCam).IsAssign Then
                If CamInfo(SysInfo.ActiveCam).IsRecord Then
                    CamStopRecord(SysInfo.ActiveCam, 0, 0, 0)
                    cmdRecord.Image = My.Resources._002_c
                    bRecordFlag = False
                    ' After one camera is stopped, all-record stays on only while at least one
                    ' assigned listed camera still records. This loop reads IsRecord after
                    ' CamStopRecord returns, so the active camera counts only if its flag is still
                    ' set.
                    If SysInfo.IsAllRecord Then
                        For iIndex = 0 To SysInfo.CamCount - 1
                            If CamInfo(CInt(m_iCamNo(iIndex))).IsAssign Then

                                bRet = CamInfo(CInt(m_iCamNo(iIndex))).IsRecord

                                If bRet Then
                                    bRecordFlag = True
                                    Exit For
                                End If
                            End If
                        Next

                        ' For example, with cameras 5 and 2 recording under all-record, stopping 2
                        ' leaves IsAllRecord True; stopping 5 afterwards clears it and resets
                        ' cmdAllRecord to a_9.
                        If Not bRecordFlag Then
                            SysInfo.IsAllRecord = False
                            cmdAllRecord.Image = My.Resources.a_9
                        End If
                    End If
                Else

                    ' Starting takes up to two gates: first CheckOneCameraRecordSpace, then
                    ' DoRecycle when EnableRecycle is set, or else a positive
                    ' CheckOneCameraFolderSpace.
                    bRet = CheckOneCameraRecordSpace(SysInfo.ActiveCam)

                    If bRet Then
                        If CamInfo(SysInfo.ActiveCam).EnableRecycle Then

                            bRet = DoRecycle(SysInfo.ActiveCam)

                            ' If the second gate fails, recording does not start, no message is
                            ' shown and the image stays as it was.
                            If bRet Then
                                CamStartRecord(SysInfo.ActiveCam, 0, 0, 0)
                                cmdRecord.Image = My.Resources._002_d
                            End If
                        Else
                            bRet = (CheckOneCameraFolderSpace(SysInfo.ActiveCam) > 0)

                            If bRet Then
                                CamStartRecord(SysInfo.ActiveCam, 0, 0, 0)
                                cmdRecord.Image = My.Resources._002_d
                            End If
                        End If
                    Else
                        ' Only a failed CheckOneCameraRecordSpace brings up m_sMessage(14) and the
                        ' DiskFull status. The status row comes from CamInfo(...).Index, not from
                        ' a list position.
                        MsgBox(m_sMessage(14), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                        PutStatusText(CamInfo(SysInfo.ActiveCam).Index, "Record", "DiskFull")
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub cmdRecord_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecord.EnabledChanged

    End Sub

    ''' <summary>
    ''' Outside the locked modes the image is left alone, because cmdRecord_Click sets _002_c or
    ''' _002_d according to the record state.
    ''' </summary>
    Private Sub cmdRecord_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRecord.MouseDown
        If SysInfo.SettingMode = True Or SysInfo.LockMode = True Or SysInfo.CamCount < 1 Then
            cmdRecord.Image = My.Resources._002_e
        Else
        End If


    End Sub
End Class
End Namespace
