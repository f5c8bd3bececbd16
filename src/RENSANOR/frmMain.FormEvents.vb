' Runs the main form's lifecycle. Load exits if a window titled "Dorbetia ID" already exists,
' otherwise it sets the startup flags and calls Init. FormClosing is cancelled while
' SysInfo.LockMode is true. FormClosed stops the timers, writes the settings files, and stops
' every camera before disposing them and SearchObj.
#Region "Import namespace"
Imports System.Net.Mail
Imports System.Threading
#End Region

Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Private Method"


    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Only the first activation clears m_bFirst, and later activations do nothing.
        If m_bFirst Then
            m_bFirst = False
        End If
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If SysInfo.LockMode = True Then
            e.Cancel = True
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor
        SearchObj.DeleteFirewallAllowedProgram(Me.Handle)

    End Sub


    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iCheck As Int32

        Try


            ' Passing vbNullString as the class name makes FindWindow match any window class, so
            ' only the exact title is compared.
            iCheck = FindWindow(vbNullString, "Dorbetia ID")
            If iCheck <> 0 Then
                MsgBox(My.Application.Info.Title + " is already running !!")
                ' End terminates the process right away after Close.
                Me.Close()
                End
            End If
            m_bFirstStart = True
            m_bFirst = True

            Init()
            frmFullScreen.nnn = 0
            frmFullScreen.Visible = False
            m_bCameraReset = False
            m_bClose = False
        Catch ex As InvalidOperationException
            MsgBox("An error occurred")
        End Try
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Integer
        m_bClose = True
        tmrMotionText.Enabled = False
        tmrSchedule.Enabled = False
        tmrMotionSensitivity.Enabled = False

        WriteMainSettingFile()
        WriteCameraSettingFile()
        frmFullScreen.Close()
        ' All sixteen Cam entries are stopped in this loop before the next loop disposes any of
        ' them.
        For i = 0 To 15
            StopMusicFile(i)
            Cam(i).StopAudioListen()
            Cam(i).Stop()

        Next
        For i = 0 To 15

            Cam(i).Dispose()
        Next
        SearchObj.Dispose()
    End Sub

#End Region

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    End Sub
End Class
End Namespace
