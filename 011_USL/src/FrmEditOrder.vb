''' <summary>
''' 输入单据编号后由 VarModule.EditOrder 按编号前缀打开单据；EditOrder 返回 False 时提示没有这个单据。
''' </summary>
Public Class FrmEditOrder

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ' The ID is trimmed first, so one typed with surrounding spaces is still looked up.
        Dim strOrderID As String = TxtOrderID.Text.Trim
        If EditOrder(strOrderID) Then
            ' The dialog closes only when EditOrder has opened the document. Otherwise it stays
            ' open for another try.
            Me.Close()
        ElseIf strOrderID <> "" Then '编号为空时 EditOrder 自己已经提示过了
            MsgBox("没有找到单据编号为""" & strOrderID & """的单据，请检查单据编号是否正确！", MsgBoxStyle.Exclamation, "警告")
            TxtOrderID.Focus()
            TxtOrderID.SelectAll()
        Else
            TxtOrderID.Focus()
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
