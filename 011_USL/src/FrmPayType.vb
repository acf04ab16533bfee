''' <summary>
''' Maintains pay-type records through a C1FlexGrid list and two text boxes, leaving storage to the
''' business-layer PayType object. Grid row 0 is the header, and columns 1 and 2 hold ID and name,
''' filled from tab-delimited strings whose leading tab leaves column 0 empty. Add and Edit set the
''' IsAdding or IsEditing flag and unlock the editor, while the grid and list buttons are locked.
''' Save runs DataValidate, stores the model and patches the grid row in place instead of reloading
''' it. Cancel or a successful save locks the editor again, and Close asks for confirmation while
''' the editor is still open.
''' </summary>
Public Class FrmPayType

    ''' <summary>
    ''' Mode flags read by Save and DataValidate; Add and Edit set exactly one of them, Cancel
    ''' clears both, and a successful save leaves them as they were.
    ''' </summary>
    Dim IsEditing As Boolean = False
    Dim IsAdding As Boolean = False
    ''' <summary>
    ''' ID of the row being edited, captured when editing starts so DataValidate can reload the
    ''' stored record even if the text boxes change.
    ''' </summary>
    Dim IsEditingID As String = ""
    Dim MyBllPayType As New MELSALIN.BLL.PayType

    Private Sub FrmPayType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Whatever way the form is closed, the caller of ShowDialog always receives OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FrmPayType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ShowDataGrid()
            ' Lock the editor after loading so the form opens in browse mode.
            SetEditControlEnable(False)

        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub

    Private Sub FlexGrid_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles FlexGrid.AfterSelChange
        ShowTextFromFlexGrid()
    End Sub

    Private Sub ShowTextFromFlexGrid()
        On Error Resume Next
        ' Row > 0 skips the header row; Row is -1 when nothing is selected.
        If FlexGrid.Rows.Count > 0 AndAlso FlexGrid.Row > 0 Then
            TxtID.Text = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
            TxtName.Text = FlexGrid.Item(FlexGrid.Row, 2).ToString.Trim
        End If
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        On Error Resume Next

        SetEditControlEnable(True)
        SetEditControlTextIsEmpty()
        IsAdding = True
        IsEditing = False

        TxtName.Focus()
    End Sub


    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        On Error Resume Next

        ' Count <= 1 means only the header row exists.
        If FlexGrid.Rows.Count <= 1 OrElse FlexGrid.Row <= 0 Then
            MsgBox("没有数据可以修改！", MsgBoxStyle.Exclamation, "警告")
            Exit Sub
        End If
        SetEditControlEnable(True)
        IsAdding = False
        IsEditing = True
        IsEditingID = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
        ' The ID box is unlocked by SetEditControlEnable, so it is locked again here for edits.
        TxtID.Enabled = False 'ID 不能修改
        TxtName.Focus()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        On Error Resume Next

        SetEditControlEnable(False)
        ShowTextFromFlexGrid()
        IsAdding = False
        IsEditing = False
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim MyModel As MELSALIN.Model.PayType
        MyModel = DataValidate()
        ' DataValidate has already shown a message when it returns Nothing.
        If MyModel Is Nothing Then Exit Sub
        Try
            If IsAdding Then
                MyBllPayType.Add(MyModel)
                Dim ItemString As String
                ItemString = ""
                ' The leading tab puts the ID in column 1, matching ShowDataGrid.
                ItemString += vbTab & String.Format("{0}", MyModel.ID.Trim)
                ItemString += vbTab & String.Format("{0}", MyModel.PayTypeName.Trim)
                FlexGrid.AddItem(ItemString)
                ' Selecting the new row refreshes the text boxes through AfterSelChange.
                FlexGrid.Row = FlexGrid.Rows.Count - 1
            ElseIf IsEditing Then
                MyBllPayType.Update(MyModel)
                ' The grid was disabled during editing, so the current row is still the one
                ' captured in BtnEdit_Click.
                With FlexGrid.Rows(FlexGrid.Row)
                    .Item(1) = MyModel.ID.Trim
                    .Item(2) = MyModel.PayTypeName.Trim
                End With
            End If
            MsgBox("操作成功！", MsgBoxStyle.Information, "成功")

        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
            ' Leaving before the relock keeps the editor open so the user can correct the entry
            ' and save again.
            Exit Sub
        End Try
        SetEditControlEnable(False)
    End Sub

    Private Sub ShowDataGrid()
        Dim ItemString As String
        Dim MyDataView As DataView
        MyDataView = MyBllPayType.GetAllList.Tables(0).DefaultView
        Dim row As DataRowView
        ItemString = ""
        ' Setting Count to 1 keeps only the header row.
        FlexGrid.Rows.Count = 1  '清空表格

        For Each row In MyDataView
            ItemString = ""
            ItemString += vbTab & String.Format("{0}", row("ID").ToString.Trim)
            ItemString += vbTab & String.Format("{0}", row("PayTypeName").ToString.Trim)
            FlexGrid.AddItem(ItemString)
        Next
        If FlexGrid.Rows.Count > 1 Then
            ' Select the first data row so the text boxes show its values.
            FlexGrid.Row = 1
            ShowTextFromFlexGrid()
        End If
    End Sub


    ''' <summary>
    ''' True means editing mode: the edit boxes and Save/Cancel are on, while the grid and
    ''' Add/Edit/Delete are off.
    ''' </summary>
    Private Sub SetEditControlEnable(ByVal Enable As Boolean)
        On Error Resume Next

        TxtName.Enabled = Enable
        TxtID.Enabled = Enable
        BtnSave.Enabled = Enable
        BtnCancel.Enabled = Enable
        BtnAdd.Enabled = Not Enable
        BtnEdit.Enabled = Not Enable
        BtnDel.Enabled = Not Enable
        FlexGrid.Enabled = Not Enable
    End Sub

    Private Sub SetEditControlTextIsEmpty()
        On Error Resume Next
        TxtName.Text = ""
        TxtID.Text = ""
    End Sub


    ''' <summary>
    ''' Returns a filled model ready to store, or Nothing after showing a message when the name is
    ''' empty, duplicated or the lookup fails.
    ''' </summary>
    Private Function DataValidate() As MELSALIN.Model.PayType
        If TxtName.Text.Trim = "" Then  '检测名称是否为空
            MsgBox("结算方式不能为空！", MsgBoxStyle.Exclamation, "警告")
            TxtName.Focus()
            Return Nothing
        End If
        Try
            '检测名称是否有重复
            If (IsEditing AndAlso MyBllPayType.GetModel(IsEditingID.Trim).PayTypeName.Trim <> TxtName.Text.Trim) _
            Or IsAdding Then
                If MyBllPayType.ExistsName(TxtName.Text.Trim) Then
                    MsgBox("结算方式""" & TxtName.Text.Trim & """已经存在，结算方式不能重复！", MsgBoxStyle.Exclamation, "警告")
                    TxtName.SelectAll()
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
            Return Nothing
        End Try

        '填写数据

        Dim MyModel As MELSALIN.Model.PayType
        MyModel = New MELSALIN.Model.PayType
        ' A new record takes its ID from GetMaxId; an edit reloads the full stored model so only
        ' the name is overwritten.
        If IsAdding Then 'ID 在添加时生成
            MyModel.ID = MyBllPayType.GetMaxId
        Else
            MyModel = MyBllPayType.GetModel(IsEditingID)
        End If
        With MyModel
            .PayTypeName = TxtName.Text.Trim
        End With
        Return MyModel
    End Function

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        If FlexGrid.Rows.Count > 0 AndAlso FlexGrid.Row > 0 Then
            Dim MyID As String
            Dim MyName As String = FlexGrid.Item(FlexGrid.Row, 2).ToString.Trim
            MyID = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
            If MsgBox("你真到要删除名称为""" & MyName & """的结算方式吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "确认") = MsgBoxResult.Yes Then
                Try
                    MyBllPayType.Delete(MyID)
                Catch ex As Exception
                    MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
                    Exit Sub
                End Try
                ' The grid row is removed only after the delete succeeded, then the boxes show the
                ' row that becomes current.
                FlexGrid.Rows.Remove(FlexGrid.Row)
                ShowTextFromFlexGrid()
                MsgBox("删除成功！", MsgBoxStyle.Information, "成功")
            End If
        Else
            MsgBox("没有数据可以删除！", MsgBoxStyle.Exclamation, "警告")
        End If
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        On Error Resume Next
        ' Save is enabled only in editing mode, so this detects unsaved input.
        If BtnSave.Enabled Then
            If MsgBox("数据还没有保存，你真的确定不保存直接关闭吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提醒保存") = MsgBoxResult.No Then Exit Sub
        End If
        Me.Close()
    End Sub

End Class
