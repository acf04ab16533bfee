Imports MELSALIN
''' <summary>
''' 修改密码: 原密码与 Users 表中的密码相同，且两次输入的新密码一致时才保存新密码。
''' </summary>
Public Class FrmChangePwd
    Dim MyBllUsers As New BLL.Users

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Try
            ' GetModel is called with no key. The old password is checked against, and the new one
            ' saved into, whichever Users record it returns.
            Dim MyModel As Model.Users = MyBllUsers.GetModel
            '与登录时一样，比较去掉首尾空格后的密码
            If MyModel.UserPwd.Trim <> TxtOldPwd.Text.Trim Then
                MsgBox("原密码不正确，请重新输入！", MsgBoxStyle.Exclamation, "警告")
                TxtOldPwd.Focus()
                TxtOldPwd.SelectAll()
                Exit Sub
            End If
            ' Both new entries are trimmed before comparing, so "abc" and " abc " count as the
            ' same. The trimmed value is what gets stored.
            If TxtNewPwd.Text.Trim <> TxtNewPwd2.Text.Trim Then
                MsgBox("两次输入的新密码不一致，请重新输入！", MsgBoxStyle.Exclamation, "警告")
                TxtNewPwd2.Focus()
                TxtNewPwd2.SelectAll()
                Exit Sub
            End If
            ' Storing the trimmed text matches the trimmed comparisons made at login and when
            ' unlocking.
            MyModel.UserPwd = TxtNewPwd.Text.Trim
            ' Update writes back the whole model fetched above, so the record's other columns keep
            ' their stored values.
            MyBllUsers.Update(MyModel)
            MsgBox("密码修改成功！", MsgBoxStyle.Information, "成功")
            Me.Close()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
