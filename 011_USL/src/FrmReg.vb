' Registration dialog for this computer. On load it shows the computer ID and, if the copy is
' already registered, the stored serial with input and the confirm button disabled; otherwise it
' lets the user type a serial. BtnYes_Click asks Register for the expected serial for
' strComputerID and, when it matches the trimmed input, stores a new ClientParameter record for
' the computer. strComputerID is filled in Load and read by BtnYes_Click, so Load must run before
' any click.
Imports MELSALIN
Imports MELSALIN.Common
Public Class FrmReg
    Dim strComputerID As String
    Dim MyBllUser As New BLL.Users
    Dim MyBllClientParameter As New BLL.ClientParameter
    Private Sub FrmReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        strComputerID = MyBllUser.GetComputerID

        If MyBllUser.WhetherReg(Public_Reg_GENG) Then
            'True表示已经注册成功
            Text = "感谢你使用本软件"

            TxtUserSn.Text = MyBllClientParameter.GetModel(strComputerID).RegisterID.Trim
            TxtComputerID.Text = strComputerID

            BtnYes.Enabled = False
            TxtUserSn.Enabled = False
            BtnNo.Text = "关闭"
        Else
            'False表示尚未注册
            Text = "未注册版本"
            TxtComputerID.Text = strComputerID
            TxtUserSn.Enabled = True
            TxtUserSn.Focus()
        End If
    End Sub
    Private Sub BtnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNo.Click
        Me.Close()
    End Sub
    Private Sub BtnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYes.Click
        Try

            ' Set first so the following GetRegSn call uses Public_Reg_GENG.
            Register.RegSnGene = CStr(Public_Reg_GENG)

            If Register.GetRegSn(strComputerID).Trim = TxtUserSn.Text.Trim Then
                '注册序列号正确
                Dim Club As New Model.ClientParameter

                ' Any existing record for this computer is deleted before the new one is added, so
                ' registering again replaces the stored serial instead of adding a second record.
                MyBllClientParameter.Delete(strComputerID)
                With Club
                    .ComputerID = strComputerID
                    .RegisterID = TxtUserSn.Text.Trim
                End With

                MyBllClientParameter.Add(Club)

                MsgBox("软件注册成功，感谢你对示例软件的支持！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "成功")
                Me.Close()
            Else
                '注册序列号不正确
                MsgBox("软件注册失败，你输入的软件序列号不正确，请与软件供应商联系！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "失败")
                ' On a wrong serial, focus returns to the input with its text selected, so the
                ' next typing overwrites it.
                TxtUserSn.Focus()
                TxtUserSn.SelectAll()
            End If
        Catch ex As Exception
            MsgBox("出错了！错误描述：" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "失败")
        End Try
    End Sub
    Private Sub LinkHY_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MsgBox(StrAboutMsg, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "关于软件")
    End Sub
    Private Sub TxtComputerID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtComputerID.KeyPress
        ' Each typed character is replaced with Chr(0) and dropped, so the computer ID cannot be
        ' edited by typing.
        e.KeyChar = Chr(0)
    End Sub
End Class
