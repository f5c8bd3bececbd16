Option Strict Off
Option Explicit On

Namespace ZenbeNix
Public Class frmLogin

    ''' <summary>
    ''' LoginMode 0 unlocks with the administrator ID and password; LoginMode 1 hands the typed
    ''' camera credentials to the caller through m_sLoginID and m_sLoginPWD.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If SysInfo.LoginMode = 0 Then
            If txtUserName.Text <> SysInfo.AdminID Or txtPwd.Text <> SysInfo.AdminPWD Then
                SysInfo.LoginWnd = False
                MsgBox("Invalid Admin ID or password !!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Else
            m_sLoginID = txtUserName.Text
            m_sLoginPWD = txtPwd.Text
        End If
        SysInfo.LoginWnd = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ' Cancel and the close box both leave the login refused.
    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then SysInfo.LoginWnd = False
    End Sub
End Class
End Namespace
