Imports MELSALIN
''' <summary>
''' 锁定软件: 输入正确的登录密码前不能关闭，解锁后清除 WhetherLockCompurter。
''' </summary>
Public Class FrmLockDialog
    Dim MyBllUsers As New BLL.Users

    ''' <summary>
    ''' Shown fires each time the dialog is displayed, so the box is emptied and focused on every
    ''' lock.
    ''' </summary>
    Private Sub FrmLockDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TxtPassword.Text = ""
        TxtPassword.Focus()
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Try
            ' The password is compared trimmed, the same way the login form does it.
            If MyBllUsers.GetModel.UserPwd.Trim = TxtPassword.Text.Trim Then
                '密码正确，解除锁定
                WhetherLockCompurter = False
                ' The flag is cleared before Close is called. Otherwise the FormClosing handler
                ' below would treat this as a user close while locked and cancel it.
                Me.Close()
            Else
                MsgBox("密码不正确，请重新输入！", MsgBoxStyle.Exclamation, "解锁失败")
                TxtPassword.Focus()
                TxtPassword.SelectAll()
            End If
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub

    ''' <summary>
    ''' Only closes requested by the user are blocked. Closes with other reasons, such as Windows
    ''' shutting down, go ahead.
    ''' </summary>
    Private Sub FrmLockDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '还没有解锁时，用户不能关闭 (Alt+F4 等)
        If e.CloseReason = CloseReason.UserClosing AndAlso WhetherLockCompurter = True Then e.Cancel = True
    End Sub
End Class
