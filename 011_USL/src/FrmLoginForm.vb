Imports MELSALIN
''' <summary>
''' 用户登录: 密码与 Users 表中的密码相同时打开主窗体(默认实例 FrmMain)，否则提示并重新输入。
''' </summary>
Public Class FrmLoginForm
    Dim MyBllUsers As New BLL.Users

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Try
            ' GetModel takes no key. The trimmed entry is checked against the password of the
            ' record it returns.
            If MyBllUsers.GetModel.UserPwd.Trim = TxtPassword.Text.Trim Then
                '密码正确，打开主窗体
                FrmMain.Show()
                ' FrmMain is VB's default instance, so later references to FrmMain reach this same
                ' window.
                Me.Close()
            Else
                MsgBox("密码不正确，请重新输入！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "登录失败")
                TxtPassword.Focus()
                ' After a wrong password the text is selected, so typing replaces it.
                TxtPassword.SelectAll()
            End If
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "错误")
        End Try
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
