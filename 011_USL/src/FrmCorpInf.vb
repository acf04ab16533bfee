Imports MELSALIN
Imports MELSALIN.Common
''' <summary>
''' 单位信息设置: Parameter 表中打印单据 (RptWareInOut、RptMoneyInOut) 所用的单位名称、电话、传真、地址、帐号和 Logo，以及采购、销售和退货保存时是否自动更新库存 (UseAutoStock)。
''' </summary>
Public Class FrmCorpInf
    Dim MyBllParameter As New BLL.Parameter
    Dim LogoBytes() As Byte = New Byte() {}   'Logo 图片文件的内容，没有 Logo 时为空数组

    Private Sub FrmCorpInf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' GetModel takes no key, so the form edits whichever Parameter record it returns.
            Dim MyModel As Model.Parameter = MyBllParameter.GetModel
            With MyModel
                ' Stored text is trimmed for display, and Save trims again, so surrounding spaces
                ' are never written back.
                TxtCorpName.Text = .CorpName.Trim
                TxtCorpPhone.Text = .CorpPhone.Trim
                TxtCorpFax.Text = .CorpFax.Trim
                TxtCorpAddress.Text = .CorpAddress.Trim
                TxtCorpOpenAccountBank.Text = .CorpOpenAccountBank.Trim
                TxtCorpAccount.Text = .CorpAccount.Trim
                TxtCorpOtherAccount.Text = .CorpOtherAccount.Trim
                ChkUseAutoStock.Checked = .UseAutoStock
                ' LogoBytes takes the stored array as it is. The picture box is then filled from
                ' it through ConvertObject.GetImage.
                LogoBytes = .Logo
            End With
            PictureLogo.Image = ConvertObject.GetImage(LogoBytes)
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub

    Private Sub BtnSelectLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectLogo.Click
        If OpenFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Try
                ' The whole file is read into memory and the image is made from those bytes. The
                ' saved logo is therefore the file's original content, not a re-encoded image.
                Dim bytes() As Byte = IO.File.ReadAllBytes(OpenFileDialog.FileName)
                PictureLogo.Image = ConvertObject.GetImage(bytes)
                ' LogoBytes changes only after GetImage returns. If reading or converting throws,
                ' both the picture and the bytes keep the previous logo.
                LogoBytes = bytes
            Catch ex As Exception
                MsgBox("不能打开这个图片文件！ 错误描述：" & ex.Message, MsgBoxStyle.Exclamation, "警告")
            End Try
        End If
    End Sub

    Private Sub BtnClearLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearLogo.Click
        PictureLogo.Image = Nothing
        ' Clearing stores an empty array, not Nothing, which matches the field's initial value.
        LogoBytes = New Byte() {}
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            '先取出原参数，单据编号等其它字段保持不变
            Dim MyModel As Model.Parameter = MyBllParameter.GetModel
            With MyModel
                .CorpName = TxtCorpName.Text.Trim
                .CorpPhone = TxtCorpPhone.Text.Trim
                .CorpFax = TxtCorpFax.Text.Trim
                .CorpAddress = TxtCorpAddress.Text.Trim
                .CorpOpenAccountBank = TxtCorpOpenAccountBank.Text.Trim
                .CorpAccount = TxtCorpAccount.Text.Trim
                .CorpOtherAccount = TxtCorpOtherAccount.Text.Trim
                .UseAutoStock = ChkUseAutoStock.Checked
                ' The bytes saved are whatever LogoBytes holds now: the loaded logo, a newly
                ' chosen file, or an empty array after clearing.
                .Logo = LogoBytes
            End With
            ' Update writes the whole model, so fields this form does not show keep the values
            ' just fetched.
            MyBllParameter.Update(MyModel)
            MsgBox("单位信息保存成功！", MsgBoxStyle.Information, "成功")
            ' The form closes only after a successful save. On an exception the message is shown
            ' and the entered values remain.
            Me.Close()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
