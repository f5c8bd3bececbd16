' Swaps the image on three buttons as the mouse hovers over, presses, releases or leaves them, and
' resets a GPIO trigger output on each of sixteen cameras when that camera's timer ticks. Each
' image handler re-runs the same disabled test against the shared SysInfo and CamInfo state. A
' button looks inactive in setting or lock mode, with no cameras, or when the active camera is
' unassigned or lacks SupportPT. The timer handlers pair tmrTrigOutN with Cam(N) for N from 0 to
' 15. Each sends one CGI update and then switches its own timer off, so a tick acts once per
' enabling.
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Timers
Imports ASLib
Imports UV.modMain
Imports UV.modGlobal

Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "UI Effects"

#Region "Swingplug Picture Mouse Over"
    ''' <summary>
    ''' Leaving the button restores the resting image a_76 unless the disabled test holds, in which
    ''' case e_76 is shown whatever the mouse does.
    ''' </summary>
    Private Sub cmdBottom_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Or, unlike OrElse, evaluates every operand, so CamInfo(SysInfo.ActiveCam) is read even
        ' when CamCount is below 1; ActiveCam must still index a valid CamInfo entry then, or this
        ' handler throws.
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or (Not CamInfo(SysInfo.ActiveCam).IsAssign) Or (Not CamInfo(SysInfo.ActiveCam).SupportPT) Then
            Me.cmdBottom.Image = My.Resources.e_76
        Else
            Me.cmdBottom.Image = My.Resources.a_76
        End If
    End Sub

    ''' <summary>
    ''' Releasing shows c_76 rather than the resting image, since the pointer is normally still over
    ''' the button after a click.
    ''' </summary>
    Private Sub cmdBottom_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or (Not CamInfo(SysInfo.ActiveCam).IsAssign) Or (Not CamInfo(SysInfo.ActiveCam).SupportPT) Then
            Me.cmdBottom.Image = My.Resources.e_76
        Else
            Me.cmdBottom.Image = My.Resources.c_76
        End If
    End Sub
    ''' <summary>
    ''' cmdRightBottom follows the same pattern with the 77 images: d_77 while pressed, c_77 on
    ''' hover and release, a_77 on leave, and e_77 whenever the disabled test is true.
    ''' </summary>
    Private Sub cmdRightBottom_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or (Not CamInfo(SysInfo.ActiveCam).IsAssign) Or (Not CamInfo(SysInfo.ActiveCam).SupportPT) Then
            Me.cmdRightBottom.Image = My.Resources.e_77
        Else
            Me.cmdRightBottom.Image = My.Resources.d_77
        End If
    End Sub
    ''' <summary>
    ''' Hover and release both pick c_77, so after a click the button keeps the hover look until the
    ''' mouse leaves.
    ''' </summary>
    Private Sub cmdRightBottom_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or (Not CamInfo(SysInfo.ActiveCam).IsAssign) Or (Not CamInfo(SysInfo.ActiveCam).SupportPT) Then
            Me.cmdRightBottom.Image = My.Resources.e_77
        Else
            Me.cmdRightBottom.Image = My.Resources.c_77
        End If
    End Sub
    ''' <summary>
    ''' Re-checking the disabled test on leave means a mode or camera change made while the pointer
    ''' was over the button shows up once it leaves.
    ''' </summary>
    Private Sub cmdRightBottom_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or (Not CamInfo(SysInfo.ActiveCam).IsAssign) Or (Not CamInfo(SysInfo.ActiveCam).SupportPT) Then
            Me.cmdRightBottom.Image = My.Resources.e_77
        Else
            Me.cmdRightBottom.Image = My.Resources.a_77
        End If
    End Sub
    ''' <summary>
    ''' Same test and images as the hover handler, so a release cannot leave the pressed image d_77
    ''' showing.
    ''' </summary>
    Private Sub cmdRightBottom_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or (Not CamInfo(SysInfo.ActiveCam).IsAssign) Or (Not CamInfo(SysInfo.ActiveCam).SupportPT) Then
            Me.cmdRightBottom.Image = My.Resources.e_77
        Else
            Me.cmdRightBottom.Image = My.Resources.c_77
        End If
    End Sub

    ''' <summary>
    ''' cmdSwing is bound through Handles clauses to all four mouse events and uses the 71 images in
    ''' the same roles as the other buttons.
    ''' </summary>
    Private Sub cmdSwing_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSwing.MouseDown
        ' The disabled test is repeated word for word in every handler; changing when the buttons
        ' count as unavailable means editing each copy alike so the images stay consistent.
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or (Not CamInfo(SysInfo.ActiveCam).IsAssign) Or (Not CamInfo(SysInfo.ActiveCam).SupportPT) Then
            Me.cmdSwing.Image = My.Resources.e_71
        Else
            Me.cmdSwing.Image = My.Resources.d_71
        End If
    End Sub
    Private Sub cmdSwing_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSwing.MouseHover
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or (Not CamInfo(SysInfo.ActiveCam).IsAssign) Or (Not CamInfo(SysInfo.ActiveCam).SupportPT) Then
            Me.cmdSwing.Image = My.Resources.e_71
        Else
            Me.cmdSwing.Image = My.Resources.c_71
        End If
    End Sub
    ''' <summary>
    ''' In the disabled case every cmdSwing event, including leave, shows e_71, so the button cannot
    ''' show an active image while disabled.
    ''' </summary>
    Private Sub cmdSwing_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSwing.MouseLeave
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or (Not CamInfo(SysInfo.ActiveCam).IsAssign) Or (Not CamInfo(SysInfo.ActiveCam).SupportPT) Then
            Me.cmdSwing.Image = My.Resources.e_71
        Else
            Me.cmdSwing.Image = My.Resources.a_71
        End If
    End Sub
    Private Sub cmdSwing_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSwing.MouseUp
        If SysInfo.SettingMode Or SysInfo.LockMode Or SysInfo.CamCount < 1 Or (Not CamInfo(SysInfo.ActiveCam).IsAssign) Or (Not CamInfo(SysInfo.ActiveCam).SupportPT) Then
            Me.cmdSwing.Image = My.Resources.e_71
        Else
            Me.cmdSwing.Image = My.Resources.c_71
        End If
    End Sub


#End Region

#End Region


    ' Clear Trigger Out when timer tick.


#Region "Trigger Out Timer"
    ''' <summary>
    ''' Runs on the form's UI thread when tmrTrigOut0 ticks; the time from enabling the timer to
    ''' this reset is the timer's interval.
    ''' </summary>
    Private Sub tmrTrigOut0_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut0.Tick
        Dim ret As String

        ' Sets TriggerOut0 to low on camera 0 through its admin parameter CGI; ret is assigned but
        ' never read, so the reply has no effect on what follows.
        ret = Cam(0).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        ' Turning the timer off after the call makes the repeating timer act once; if GetCGICmd
        ' throws, this line is skipped and the timer keeps ticking, sending the request again each
        ' interval.
        Me.tmrTrigOut0.Enabled = False
    End Sub

    ''' <summary>
    ''' Same single reset for camera 1; since the sixteen handlers are otherwise identical, each Cam
    ''' index must match the digit in its timer's name.
    ''' </summary>
    Private Sub tmrTrigOut1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut1.Tick
        Dim ret As String

        ' Every handler writes the same TriggerOut0 parameter, whichever camera the timer belongs
        ' to.
        ret = Cam(1).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut1.Enabled = False
    End Sub

    Private Sub tmrTrigOut2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut2.Tick
        Dim ret As String

        ret = Cam(2).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut2.Enabled = False
    End Sub

    Private Sub tmrTrigOut3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut3.Tick
        Dim ret As String

        ret = Cam(3).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut3.Enabled = False
    End Sub

    Private Sub tmrTrigOut4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut4.Tick
        Dim ret As String

        ret = Cam(4).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut4.Enabled = False
    End Sub

    Private Sub tmrTrigOut5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut5.Tick
        Dim ret As String

        ret = Cam(5).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut5.Enabled = False
    End Sub

    Private Sub tmrTrigOut6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut6.Tick
        Dim ret As String

        ret = Cam(6).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut6.Enabled = False
    End Sub

    Private Sub tmrTrigOut7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut7.Tick
        Dim ret As String

        ret = Cam(7).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut7.Enabled = False
    End Sub

    ''' <summary>
    ''' Camera 8's reset; as in every handler, the timer is disabled only after GetCGICmd returns,
    ''' and the UI thread waits for that call.
    ''' </summary>
    Private Sub tmrTrigOut8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut8.Tick
        Dim ret As String

        ret = Cam(8).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut8.Enabled = False
    End Sub

    Private Sub tmrTrigOut9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut9.Tick
        Dim ret As String

        ret = Cam(9).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut9.Enabled = False
    End Sub

    Private Sub tmrTrigOut10_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut10.Tick
        Dim ret As String

        ret = Cam(10).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut10.Enabled = False
    End Sub

    Private Sub tmrTrigOut11_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut11.Tick
        Dim ret As String

        ret = Cam(11).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut11.Enabled = False
    End Sub

    Private Sub tmrTrigOut12_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut12.Tick
        Dim ret As String

        ret = Cam(12).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut12.Enabled = False
    End Sub

    Private Sub tmrTrigOut13_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut13.Tick
        Dim ret As String

        ret = Cam(13).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut13.Enabled = False
    End Sub

    Private Sub tmrTrigOut14_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut14.Tick
        Dim ret As String

        ret = Cam(14).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        Me.tmrTrigOut14.Enabled = False
    End Sub

    ''' <summary>
    ''' Last of the sixteen handlers; a camera index beyond 15 would need another timer and a
    ''' handler written the same way.
    ''' </summary>
    Private Sub tmrTrigOut15_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrigOut15.Tick
        Dim ret As String

        ret = Cam(15).GetCGICmd("/cgi/admin/param.cgi?action=update&group=GPIO&TriggerOut0=low")

        ' Disabling here also keeps this handler from firing again until the timer is re-enabled
        ' for the next reset.
        Me.tmrTrigOut15.Enabled = False
    End Sub
#End Region


End Class
End Namespace
