''' <summary>
''' Modal dialog for choosing a ware category; the caller should read strCatalogID only after
''' DialogResult is OK.
''' </summary>
Public Class FrmMoveWare

#Region "公共变量"
    ''' <summary>
    ''' Stays empty unless OK passes validation, then holds the trimmed category ID.
    ''' </summary>
    Public strCatalogID As String = ""

#End Region

#Region "窗体事件"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        '检查数据输入的有效性
        If CboWareType.CatalogID Is Nothing OrElse CboWareType.CatalogID = "" OrElse CboWareType.CatalogID = "0" Then
            MsgBox("你选择的商品类别不正确，请重新选择！", MsgBoxStyle.Exclamation, "警告")
            CboWareType.Focus()
            Exit Sub
        End If
        '保存退出程序
        strCatalogID = (CboWareType.CatalogID).Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        '取消
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

End Class
