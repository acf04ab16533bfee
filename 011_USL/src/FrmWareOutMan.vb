''' <summary>
''' 销售员设置: 销售员姓名列表的添加和删除 (BLL.WareOutMan)。
''' 关闭时总是返回 DialogResult.OK，调用它的单据窗体据此刷新销售员下拉列表。
''' </summary>
Public Class FrmWareOutMan

    ''' <summary>
    ''' Created with the form and shared by the load, add and delete handlers; the grid is filled
    ''' from it once and then updated by hand.
    ''' </summary>
    Dim MyBllWareOutMan As New MELSALIN.BLL.WareOutMan

    Private Sub FrmWareOutMan_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Set while closing, so every way of closing the form (button, title-bar box or otherwise)
        ' hands OK back to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FrmWareOutMan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ShowDataGrid()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub

    ''' <summary>
    ''' The leading tab leaves column 0 empty, so the ID goes to column 1 and the name to column 2,
    ''' which are the positions the add and delete handlers read back.
    ''' </summary>
    Private Sub ShowDataGrid()
        Dim ItemString As String
        FlexGrid.Rows.Count = 1  '清空表格
        For Each row As DataRow In MyBllWareOutMan.GetAllList.Tables(0).Rows
            ItemString = ""
            ItemString += vbTab & String.Format("{0}", row("ID").ToString.Trim)
            ItemString += vbTab & String.Format("{0}", row("ManName").ToString.Trim)
            FlexGrid.AddItem(ItemString)
        Next
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If TxtName.Text.Trim = "" Then  '检测姓名是否为空
            MsgBox("销售员姓名不能为空！", MsgBoxStyle.Exclamation, "警告")
            TxtName.Focus()
            Exit Sub
        End If
        '检测姓名是否有重复
        For i As Integer = 1 To FlexGrid.Rows.Count - 1
            ' The scan skips header row 0 and compares trimmed names exactly, against the grid
            ' contents only, so an empty list passes at once.
            If FlexGrid.Item(i, 2).ToString.Trim = TxtName.Text.Trim Then
                MsgBox("销售员""" & TxtName.Text.Trim & """已经存在，姓名不能重复！", MsgBoxStyle.Exclamation, "警告")
                TxtName.SelectAll()
                Exit Sub
            End If
        Next
        Try
            Dim MyModel As New MELSALIN.Model.WareOutMan
            ' The ID is fetched just before Add; if Add throws, no grid row is added and the
            ' textbox keeps the name.
            MyModel.ID = MyBllWareOutMan.GetMaxId
            MyModel.ManName = TxtName.Text.Trim
            MyBllWareOutMan.Add(MyModel)
            FlexGrid.AddItem(vbTab & MyModel.ID.Trim & vbTab & MyModel.ManName)
            ' Selects the new last row, so the next delete targets it.
            FlexGrid.Row = FlexGrid.Rows.Count - 1
            TxtName.Text = ""
            TxtName.Focus()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        ' Needs at least one data row below the header and a current row that is not the header.
        If FlexGrid.Rows.Count > 1 AndAlso FlexGrid.Row > 0 Then
            Dim MyName As String = FlexGrid.Item(FlexGrid.Row, 2).ToString.Trim
            If MsgBox("你真的要删除销售员""" & MyName & """吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "确认") = MsgBoxResult.Yes Then
                Try
                    ' The ID from column 1 is the delete key; Exit Sub on failure skips removing
                    ' the row, keeping the grid equal to the table.
                    MyBllWareOutMan.Delete(FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim)
                Catch ex As Exception
                    MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
                    Exit Sub
                End Try
                FlexGrid.Rows.Remove(FlexGrid.Row)
            End If
        Else
            MsgBox("没有数据可以删除！", MsgBoxStyle.Exclamation, "警告")
        End If
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

End Class
