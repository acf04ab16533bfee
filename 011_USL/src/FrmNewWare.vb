' Collects a new product's fields in a dialog, validates them and, when ChkAdd is checked, saves
' them through the business-layer Ware object. The OK handler checks that the ID and name are not
' blank and that the ID is not already in use. When saving, it also requires a category. It then
' copies every field into _Ware and closes with DialogResult.OK. Callers read the filled model
' through NewMdlWare after the dialog closes.
Imports MELSALIN.BLL
Imports MELSALIN.Common
Public Class FrmNewWare
    Private _Ware As New MELSALIN.Model.Ware
    ''' <summary>
    ''' Declared without a type, so it returns Object; the caller must cast it to Model.Ware.
    ''' </summary>
    Public ReadOnly Property NewMdlWare()
        Get
            Return _Ware
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Me.TxtID.Text.Trim = "" Then
            MsgBox("商品编号不能为空！", MsgBoxStyle.Exclamation, "警告")
            Me.TxtID.Focus()
            Exit Sub
        End If
        If Me.TxtName.Text.Trim = "" Then
            MsgBox("商品名称不能为空！", MsgBoxStyle.Exclamation, "警告")
            Me.TxtName.Focus()
            Exit Sub
        End If
        Dim BllWare As New Ware
        ' The duplicate-ID check runs even when ChkAdd is unchecked.
        If BllWare.Exists(Me.TxtID.Text.Trim) Then
            MsgBox("你输入的商品编号已经存在，商品编号不能重复！", MsgBoxStyle.Exclamation, "警告")
            Me.TxtID.Focus()
            Exit Sub
        Else
            If ChkAdd.Checked Then
                ' A CatalogID of Nothing, "0" or "" all count as no category chosen.
                If CboWareType.CatalogID Is Nothing OrElse CboWareType.CatalogID = "0" OrElse CboWareType.CatalogID = "" Then
                    MsgBox("商品类别不能为空，请选择一个具体的商品类别！", MsgBoxStyle.Exclamation, "警告")
                    Me.CboWareType.Focus()
                    Exit Sub
                End If
            End If
        End If

        With _Ware
            .WareID = Me.TxtID.Text.Trim
            .WareName = Me.TxtName.Text.Trim
            .Unit = Me.TxtUnit.Text.Trim
            .Material = Me.TxtMaterial.Text.Trim
            .Spec = Me.TxtSpec.Text.Trim
            .CatalogID = StringPlus.[Cstr](Me.CboWareType.CatalogID)
            ' Val reads only the leading number, so "12.5kg" gives 12.5 and "abc" gives 0.
            .Price = Val(Me.TxtPrice.Text)
            .Remark = Me.TxtRemark.Text.Trim
        End With
        If ChkAdd.Checked Then
            Try
                BllWare.Add(_Ware)
            Catch ex As Exception
                MsgBox("添加到商品信息时出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
            End Try
        End If
        ' This runs even after a failed Add, so the caller still sees OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TxtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtID.KeyPress, TxtSpec.KeyPress, TxtRemark.KeyPress, TxtName.KeyPress, TxtUnit.KeyPress, TxtMaterial.KeyPress, TxtPrice.KeyPress, CboWareType.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            My.Computer.Keyboard.SendKeys("{Tab}")
        End If
    End Sub
End Class
