''' <summary>
''' 客户信息: 客户列表的添加、修改、删除和查找 (BLL.Customer)。
''' 应收款在添加时作为期初应收款录入，以后由各单据增减，修改时不能再改。
''' </summary>
Public Class FrmCustomer

    Dim IsEditing As Boolean = False
    Dim IsAdding As Boolean = False
    ''' <summary>
    ''' This is the ID of the row being edited, read when editing starts. DataValidate uses it to
    ''' reload the stored record and to check whether the name has changed.
    ''' </summary>
    Dim IsEditingID As String = ""
    Dim MyBllCustomer As New MELSALIN.BLL.Customer

    Private Sub FrmCustomer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' ShowDataGrid runs before the boxes are disabled, so the first row's values are
            ' loaded into them while the form starts in browse mode.
            ShowDataGrid()
            SetEditControlEnable(False)
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub

    Private Sub FlexGrid_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles FlexGrid.AfterSelChange
        ' This keeps the detail boxes in step with whichever grid row becomes current.
        ShowTextFromFlexGrid()
    End Sub

    Private Sub ShowTextFromFlexGrid()
        ' With On Error Resume Next, a cell that fails to read, such as one holding Nothing, skips
        ' only that assignment and leaves the box's earlier text.
        On Error Resume Next
        ' Rows.Count > 1 means at least one data row exists, and Row > 0 means a data row rather
        ' than the header is current. In any other case the boxes are cleared.
        If FlexGrid.Rows.Count > 1 AndAlso FlexGrid.Row > 0 Then
            TxtID.Text = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
            TxtName.Text = FlexGrid.Item(FlexGrid.Row, 2).ToString.Trim
            TxtLinkMan.Text = FlexGrid.Item(FlexGrid.Row, 3).ToString.Trim
            TxtPhone.Text = FlexGrid.Item(FlexGrid.Row, 4).ToString.Trim
            TxtFax.Text = FlexGrid.Item(FlexGrid.Row, 5).ToString.Trim
            TxtMobile.Text = FlexGrid.Item(FlexGrid.Row, 6).ToString.Trim
            TxtAddress.Text = FlexGrid.Item(FlexGrid.Row, 7).ToString.Trim
            TxtShouldReceipt.Text = FlexGrid.Item(FlexGrid.Row, 8).ToString.Trim
            TxtRemark.Text = FlexGrid.Item(FlexGrid.Row, 9).ToString.Trim
        Else
            SetEditControlTextIsEmpty()
        End If
    End Sub

    ''' <summary>
    ''' 一个客户在表格中的一行: 第 0 列为空，1-9 列依次为编号、名称、联系人、电话、传真、手机、地址、应收款、备注
    ''' </summary>
    Private Function GetItemString(ByVal MyModel As MELSALIN.Model.Customer) As String
        ' The string starts with a tab, so AddItem leaves column 0 empty. Split then yields an
        ' empty Items(0) followed by the nine values that ToolSave copies into columns 1 to 9.
        Dim ItemString As String = ""
        With MyModel
            ItemString += vbTab & .CustomerID.Trim
            ItemString += vbTab & .CustomerName.Trim
            ItemString += vbTab & .LinkMan.Trim
            ItemString += vbTab & .Phone.Trim
            ItemString += vbTab & .Fax.Trim
            ItemString += vbTab & .Mobile.Trim
            ItemString += vbTab & .Address.Trim
            ' Amounts are shown with two decimals, so 1250.5 becomes "1250.50".
            ItemString += vbTab & Format(.ShouldReceipt, "0.00")
            ItemString += vbTab & .Remark.Trim
        End With
        Return ItemString
    End Function

    Private Sub ShowDataGrid()
        ' The list is shown in CustomerID order.
        Dim MyDataView As DataView = MyBllCustomer.GetAllList.Tables(0).DefaultView
        MyDataView.Sort = "CustomerID"
        ' Setting the count to 1 keeps only the header row, so reloading never doubles the rows.
        FlexGrid.Rows.Count = 1  '清空表格
        For Each row As DataRowView In MyDataView
            Dim ItemString As String = ""
            ' This uses the same column layout as GetItemString but reads from a DataRowView. If a
            ' column is added or reordered, both places must change together.
            ItemString += vbTab & row("CustomerID").ToString.Trim
            ItemString += vbTab & row("CustomerName").ToString.Trim
            ItemString += vbTab & row("LinkMan").ToString.Trim
            ItemString += vbTab & row("Phone").ToString.Trim
            ItemString += vbTab & row("Fax").ToString.Trim
            ItemString += vbTab & row("Mobile").ToString.Trim
            ItemString += vbTab & row("Address").ToString.Trim
            ItemString += vbTab & Format(row("ShouldReceipt"), "0.00")
            ItemString += vbTab & row("Remark").ToString.Trim
            FlexGrid.AddItem(ItemString)
        Next
        If FlexGrid.Rows.Count > 1 Then
            ' Selecting the first data row gives ShowTextFromFlexGrid a row to show. On an empty
            ' table it clears the boxes instead.
            FlexGrid.Row = 1
        End If
        ShowTextFromFlexGrid()
    End Sub

    Private Sub ToolAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAdd.Click
        ' SetEditControlEnable(True) disables the receivable box in every case, so it must run
        ' before the line below that re-enables it for adding.
        SetEditControlEnable(True)
        SetEditControlTextIsEmpty()
        IsAdding = True
        IsEditing = False
        ' This is the default opening receivable. DataValidate rejects the entry if it is replaced
        ' by text that is not numeric.
        TxtShouldReceipt.Text = "0.00"
        TxtShouldReceipt.Enabled = True '期初应收款只在添加时录入
        TxtName.Focus()
    End Sub

    Private Sub ToolEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolEdit.Click
        ' Editing needs a data row to be current.
        If FlexGrid.Rows.Count <= 1 OrElse FlexGrid.Row <= 0 Then
            MsgBox("没有数据可以修改！", MsgBoxStyle.Exclamation, "警告")
            Exit Sub
        End If
        SetEditControlEnable(True)
        IsAdding = False
        IsEditing = True
        ' The ID is read now because the grid stays disabled until Save or Cancel, so this row is
        ' still the current one when the edit is written back.
        IsEditingID = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
        TxtName.Focus()
    End Sub

    Private Sub ToolCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolCancel.Click
        ' Cancel reloads the boxes from the current grid row, which drops typed values without
        ' touching the database.
        SetEditControlEnable(False)
        ShowTextFromFlexGrid()
        IsAdding = False
        IsEditing = False
    End Sub

    Private Sub ToolSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSave.Click
        Dim MyModel As MELSALIN.Model.Customer
        ' DataValidate shows its own message and returns Nothing on any failure. Save then stops,
        ' and the form stays in edit mode.
        MyModel = DataValidate()
        If MyModel Is Nothing Then Exit Sub
        Try
            If IsAdding Then
                ' A new customer is appended to the end of the grid and selected, rather than
                ' reloading the sorted list.
                MyBllCustomer.Add(MyModel)
                FlexGrid.AddItem(GetItemString(MyModel))
                FlexGrid.Row = FlexGrid.Rows.Count - 1
            ElseIf IsEditing Then
                MyBllCustomer.Update(MyModel)
                ' Only the edited row's cells are rewritten. ShouldReceipt in this model came from
                ' the database, so column 8 gets the stored amount, not the text box value.
                Dim Items() As String = Split(GetItemString(MyModel), vbTab)
                For i As Integer = 1 To 9
                    FlexGrid.Item(FlexGrid.Row, i) = Items(i)
                Next
            End If
            MsgBox("操作成功！", MsgBoxStyle.Information, "成功")
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
            ' On failure the flags and control states are left unchanged, so the user can correct
            ' the entry and save again.
            Exit Sub
        End Try
        IsAdding = False
        IsEditing = False
        SetEditControlEnable(False)
        ShowTextFromFlexGrid()
    End Sub

    Private Function DataValidate() As MELSALIN.Model.Customer
        If TxtName.Text.Trim = "" Then  '检测名称是否为空
            MsgBox("客户名称不能为空！", MsgBoxStyle.Exclamation, "警告")
            TxtName.Focus()
            Return Nothing
        End If
        ' The receivable is checked only when adding. While editing, its box is disabled and its
        ' value is ignored.
        If IsAdding AndAlso Not IsNumeric(TxtShouldReceipt.Text.Trim) Then
            MsgBox("期初应收款必须是数字！", MsgBoxStyle.Exclamation, "警告")
            TxtShouldReceipt.SelectAll()
            TxtShouldReceipt.Focus()
            Return Nothing
        End If
        Dim MyModel As MELSALIN.Model.Customer
        Try
            '检测名称是否有重复 (修改时名称没变则不检测)
            If (IsEditing AndAlso MyBllCustomer.GetModel(IsEditingID).CustomerName.Trim <> TxtName.Text.Trim) _
            Or IsAdding Then
                ' This lookup runs when adding, or when editing and the name differs from the
                ' stored one. For example, saving "A" unchanged skips the lookup, while renaming
                ' "A" to an existing "B" is refused. When adding, AndAlso skips the GetModel call.
                If MyBllCustomer.ExistsName(TxtName.Text.Trim) Then
                    MsgBox("客户""" & TxtName.Text.Trim & """已经存在，客户名称不能重复！", MsgBoxStyle.Exclamation, "警告")
                    TxtName.SelectAll()
                    TxtName.Focus()
                    Return Nothing
                End If
            End If
            If IsAdding Then 'ID 在添加时生成
                MyModel = New MELSALIN.Model.Customer
                ' GetMaxId supplies the new customer's ID.
                MyModel.CustomerID = MyBllCustomer.GetMaxId
                ' CDec runs only after IsNumeric has accepted the same trimmed text.
                MyModel.ShouldReceipt = CDec(TxtShouldReceipt.Text.Trim)
            Else
                '修改时从数据库取出原记录，应收款保持不变
                MyModel = MyBllCustomer.GetModel(IsEditingID)
            End If
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
            Return Nothing
        End Try
        With MyModel
            ' These assignments sit outside the Try. The Catch returns, so MyModel is set on every
            ' path that reaches this point.
            .CustomerName = TxtName.Text.Trim
            .LinkMan = TxtLinkMan.Text.Trim
            .Phone = TxtPhone.Text.Trim
            .Fax = TxtFax.Text.Trim
            .Mobile = TxtMobile.Text.Trim
            .Address = TxtAddress.Text.Trim
            .Remark = TxtRemark.Text.Trim
        End With
        Return MyModel
    End Function

    Private Sub ToolDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolDel.Click
        If FlexGrid.Rows.Count > 1 AndAlso FlexGrid.Row > 0 Then
            Dim MyID As String = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
            Dim MyName As String = FlexGrid.Item(FlexGrid.Row, 2).ToString.Trim
            If MsgBox("你真的要删除名称为""" & MyName & """的客户吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "确认") = MsgBoxResult.Yes Then
                Try
                    ' The database row is deleted first. The grid row is removed only if Delete
                    ' succeeds, so a failed delete leaves the grid as it was.
                    MyBllCustomer.Delete(MyID)
                Catch ex As Exception
                    MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
                    Exit Sub
                End Try
                FlexGrid.Rows.Remove(FlexGrid.Row)
                ' After the row is removed, the boxes follow the grid's new current row, or are
                ' cleared if no rows remain.
                ShowTextFromFlexGrid()
                MsgBox("删除成功！", MsgBoxStyle.Information, "成功")
            End If
        Else
            MsgBox("没有数据可以删除！", MsgBoxStyle.Exclamation, "警告")
        End If
    End Sub

    ''' <summary>
    ''' 从当前行的下一行起查找编号、名称或联系人中含有查找内容的客户，到末尾后从头接着找
    ''' </summary>
    Private Sub ToolFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolFind.Click
        Dim strFind As String = ToolFindText.Text.Trim
        If strFind = "" Then
            MsgBox("请输入要查找的内容！", MsgBoxStyle.Exclamation, "警告")
            ToolFindText.Focus()
            Exit Sub
        End If
        ' Count is the number of data rows. When it is 0 the loop is skipped and the not-found
        ' message appears.
        Dim Count As Integer = FlexGrid.Rows.Count - 1
        For k As Integer = 1 To Count
            ' The search starts just after the current row and wraps around. For example, with 5
            ' rows and Row 3, k = 1 to 5 checks rows 4, 5, 1, 2, 3, so the current row is checked
            ' last. If Row is -1, Math.Max makes the search start at row 1.
            Dim r As Integer = (Math.Max(FlexGrid.Row, 0) + k - 1) Mod Count + 1
            For c As Integer = 1 To 3
                ' Only columns 1 to 3 are searched: ID, name and contact. Matching is ordinal and
                ' ignores case.
                If FlexGrid.Item(r, c).ToString.IndexOf(strFind, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    FlexGrid.Row = r
                    Exit Sub
                End If
            Next
        Next
        MsgBox("没有找到""" & strFind & """！", MsgBoxStyle.Information, "查找")
    End Sub

    Private Sub ToolFindText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolFindText.KeyDown
        ' Pressing Enter in the search box runs the same search as the Find button.
        If e.KeyCode = Keys.Enter Then ToolFind.PerformClick()
    End Sub

    Private Sub SetEditControlEnable(ByVal Enable As Boolean)
        TxtName.Enabled = Enable
        TxtLinkMan.Enabled = Enable
        TxtPhone.Enabled = Enable
        TxtFax.Enabled = Enable
        TxtMobile.Enabled = Enable
        TxtAddress.Enabled = Enable
        TxtRemark.Enabled = Enable
        ' The receivable box is disabled in both modes. Only ToolAdd turns it back on.
        TxtShouldReceipt.Enabled = False
        ' The toolbar switches between edit mode (Save and Cancel) and browse mode (Add, Edit,
        ' Delete and Find).
        ToolSave.Enabled = Enable
        ToolCancel.Enabled = Enable
        ToolAdd.Enabled = Not Enable
        ToolEdit.Enabled = Not Enable
        ToolDel.Enabled = Not Enable
        ToolFind.Enabled = Not Enable
        '编辑时表格不可用，保存时写回的是开始修改时的那一行
        FlexGrid.Enabled = Not Enable
    End Sub

    Private Sub SetEditControlTextIsEmpty()
        TxtID.Text = ""
        TxtName.Text = ""
        TxtLinkMan.Text = ""
        TxtPhone.Text = ""
        TxtFax.Text = ""
        TxtMobile.Text = ""
        TxtAddress.Text = ""
        TxtShouldReceipt.Text = ""
        TxtRemark.Text = ""
    End Sub

    Private Sub ToolClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolClose.Click
        ' ToolSave is enabled only in edit mode, so confirmation is asked only while unsaved input
        ' may exist.
        If ToolSave.Enabled Then
            If MsgBox("数据还没有保存，你真的确定不保存直接关闭吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提醒保存") = MsgBoxResult.No Then Exit Sub
        End If
        Me.Close()
    End Sub

End Class
