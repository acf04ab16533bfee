''' <summary>
''' Searches sales-out orders by optional criteria and shows them in a master grid, with the
''' selected order's detail lines in a second grid. On load, the customer lookup is filled. BtnFind
''' builds a WHERE clause with BuildSQLWhere, lists the matching orders plus a merged totals row,
''' then selects the first order so RefreshWareDetail loads its lines. Selection changes keep the
''' cursor off the totals row. The print buttons and context menu act on the order ID that every
''' data row holds in column 1.
''' </summary>
Public Class FrmFindWareOut

    '综合查询时的操作
    Dim MyBllWareOut As New MELSALIN.BLL.WareOut           '综合查询时，调用的主单据实体类对象 
    ''' <summary>
    ''' Queried by OrderID in RefreshWareDetail to fill FlexGridWare.
    ''' </summary>
    Dim MyBllWareOutDetail As New MELSALIN.BLL.WareOutDetail  '综合查询时，调用的主单据明细实体类对象
    ''' <summary>
    ''' Used both for the customer dropdown list and to look up each listed order's customer name
    ''' one row at a time.
    ''' </summary>
    Dim MyBllCustomer As New MELSALIN.BLL.Customer

    Private Sub FrmFindWareOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The view is sorted by name so the dropdown is alphabetical. The ID column gets width 0,
        ' but ValueMember is still CustomerID, so EditValue yields the ID that BuildSQLWhere
        ' filters on.
        Dim dv As DataView = MyBllCustomer.GetAllList.Tables(0).DefaultView
        dv.Sort = "CustomerName"
        With CboCustomer.Properties
            .Columns.Clear()
            .DataSource = dv
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerID", "客户编号", 0))
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerName", "客户名称", 150))
            .DisplayMember = "CustomerName"
            .ValueMember = "CustomerID"
            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Dim strSqlWhere As String = BuildSQLWhere()
        Dim mSummXj As Decimal = 0
        Dim mSummXjFirstMoney As Decimal = 0
        Try
            Dim MyDataV As DataView = MyBllWareOut.GetList(strSqlWhere).Tables(0).DefaultView
            Dim MyDataRowV As DataRowView
            ' Keeping only the header row clears earlier results. Each row string starts with a
            ' tab so column 0 stays empty and OrderID lands in column 1, where the other handlers
            ' read it.
            FlexGrid.Rows.Count = 1
            Dim mStr As String = ""
            For Each MyDataRowV In MyDataV
                mStr = ""
                mStr = mStr & vbTab & String.Format("{0}", MyDataRowV("OrderID").ToString.Trim)
                ' Any exception while building rows goes to the Catch below, leaving the rows
                ' added so far in the grid with no totals row.
                mStr = mStr & vbTab & String.Format("{0}", MyBllCustomer.GetModel(MyDataRowV("CustomerID").ToString.Trim).CustomerName.Trim)
                ' WhetherOver is shown as 是 whether it comes back as "1" or as "True", so both
                ' integer and boolean column types display correctly.
                mStr = mStr & vbTab & String.Format("{0}", IIf((MyDataRowV("WhetherOver").ToString.Trim = "1" Or MyDataRowV("WhetherOver").ToString.Trim.ToUpper = "TRUE"), "是", "否"))
                mStr = mStr & vbTab & String.Format("{0}", MyDataRowV("OrderMan").ToString.Trim)
                mStr = mStr & vbTab & String.Format("{0}", Format(MyDataRowV("OrderDate"), "yyyy-MM-dd"))
                mStr = mStr & vbTab & String.Format("{0}", Format(MyDataRowV("ShouldMoney"), "0.00"))
                mStr = mStr & vbTab & String.Format("{0}", Format(MyDataRowV("FirstMoney"), "0.00"))
                mStr = mStr & vbTab & String.Format("{0}", MyDataRowV("Remark").ToString.Trim)
                FlexGrid.AddItem(mStr)
                ' Running totals for the footer. For example, orders of 100.50 and 20.00 give a
                ' ShouldMoney total of 120.50.
                mSummXj = mSummXj + MyDataRowV("ShouldMoney")
                mSummXjFirstMoney = mSummXjFirstMoney + MyDataRowV("FirstMoney")
            Next
            mStr = ""
            ' Five equal "合计" cells let RestrictCols merging, enabled on this last row only, join
            ' them into one label before the two sums.
            mStr = mStr & vbTab & String.Format("{0}", "合计")
            mStr = mStr & vbTab & String.Format("{0}", "合计")
            mStr = mStr & vbTab & String.Format("{0}", "合计")
            mStr = mStr & vbTab & String.Format("{0}", "合计")
            mStr = mStr & vbTab & String.Format("{0}", "合计")
            mStr = mStr & vbTab & String.Format("{0}", Format(mSummXj, "0.00"))
            mStr = mStr & vbTab & String.Format("{0}", Format(mSummXjFirstMoney, "0.00"))
            mStr = mStr & vbTab & String.Format("{0}", "")
            FlexGrid.AddItem(mStr)
            FlexGrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
            FlexGrid.Rows(FlexGrid.Rows.Count - 1).AllowMerging = True
            FlexGrid.Refresh()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, vbCritical, "未知错误")
        End Try
        ' More than two rows means at least one order besides the header and totals rows. For
        ' example, 3 orders give 5 rows.
        If FlexGrid.Rows.Count > 2 Then
            FlexGrid.Row = 1
            Call RefreshWareDetail()
        Else
            FlexGridWare.Rows.Count = 1
        End If
    End Sub

    Private Sub FlexGrid_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles FlexGrid.AfterSelChange
        ' If the user lands on the totals row, the selection moves to the last real order instead,
        ' so the detail grid always reflects an order.
        If FlexGrid.Rows.Count > 2 AndAlso FlexGrid.Row = FlexGrid.Rows.Count - 1 Then
            FlexGrid.Row = FlexGrid.Rows.Count - 2
        End If
        Call RefreshWareDetail()
    End Sub

    Private Sub RefreshWareDetail()
        ' Skips the header row (0) and the totals row (Count-1), so the "合计" text is never used as
        ' an order ID.
        If FlexGrid.Row > 0 AndAlso FlexGrid.Row < FlexGrid.Rows.Count - 1 Then
            Dim StrID As String = CType(FlexGrid.Item(FlexGrid.Row, 1), String)
            ' Single quotes in the ID are doubled by SqlText so the value stays inside the SQL
            ' literal.
            Dim strSqlWhere As String = "OrderID='" & SqlText(StrID) & "'"
            Try
                Dim MyDataV As DataView = MyBllWareOutDetail.GetList(strSqlWhere).Tables(0).DefaultView
                Dim MyDataRowV As DataRowView
                ' The detail grid is cleared only after GetList succeeds. If the query throws, the
                ' previous order's lines remain visible.
                FlexGridWare.Rows.Count = 1
                For Each MyDataRowV In MyDataV
                    Dim mStr As String = ""
                    mStr = mStr & vbTab & String.Format("{0}", MyDataRowV("WareID").ToString.Trim)
                    mStr = mStr & vbTab & String.Format("{0}", MyDataRowV("WareName").ToString.Trim)
                    mStr = mStr & vbTab & String.Format("{0}", MyDataRowV("Unit").ToString.Trim)
                    mStr = mStr & vbTab & String.Format("{0}", MyDataRowV("Material").ToString.Trim)
                    mStr = mStr & vbTab & String.Format("{0}", MyDataRowV("Spec").ToString.Trim)
                    mStr = mStr & vbTab & String.Format("{0}", Format(MyDataRowV("Price"), "0.00"))
                    mStr = mStr & vbTab & String.Format("{0}", MyDataRowV("Amount").ToString.Trim)
                    FlexGridWare.AddItem(mStr)
                Next
            Catch ex As Exception
                MsgBox("出错了！ 错误描述：" & ex.Message, vbCritical, "未知错误")
            End Try
            If FlexGridWare.Rows.Count > 1 Then FlexGridWare.Row = 1
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote, so O'Neil becomes O''Neil. Nothing is returned unchanged.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    Private Function BuildSQLWhere() As String
        Dim strSqlWhere As String
        ' The always-true seed lets every criterion be appended with "And" without checking
        ' whether it is the first one.
        strSqlWhere = "''=''"
        If ChkID.Checked Then strSqlWhere = strSqlWhere & " And OrderID='" & SqlText(TxtID.Text.Trim()) & "'"
        ' The customer filter applies only when the box is ticked and a customer is actually
        ' picked.
        If ChkCustomer.Checked AndAlso (Not (CboCustomer.EditValue Is Nothing)) Then
            strSqlWhere = strSqlWhere & " And CustomerID='" & SqlText(CboCustomer.EditValue.ToString.Trim) & "'"
        End If
        If ChkEventMan.Checked Then strSqlWhere = strSqlWhere & " And OrderMan='" & SqlText(TxtEventMan.Text.Trim) & "'"
        If ChkDate.Checked Then
            ' Both dates are formatted as yyyy-MM-dd and compared against OrderDate with >= and
            ' <=, so both bounds are inclusive.
            strSqlWhere = strSqlWhere & "And OrderDate >='" & Format(DateSmall.Value, "yyyy-MM-dd") & "'" & " And OrderDate <='" & Format(DateLarge.Value, "yyyy-MM-dd") & "'"
        End If
        ' CheckBox1 enables the completion filter: RadioYes selects WhetherOver=1, anything else
        ' selects 0.
        If CheckBox1.Checked = True Then
            If RadioYes.Checked = True Then
                strSqlWhere = strSqlWhere & "And WhetherOver=1"
            Else
                strSqlWhere = strSqlWhere & "And WhetherOver=0"
            End If
        End If
        Return strSqlWhere
    End Function

#Region " 按钮事件 "

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        '跳转到命令按钮时，关闭查询窗口
        Me.Close()
    End Sub

    Private Sub BtnPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintList.Click
        FlexGrid.PrintGrid("销售单列表", C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog)
    End Sub

    Private Sub BtnPrintDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintDetail.Click
        FlexGridWare.PrintGrid("销售单明细", C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog)
    End Sub

    Private Sub BtnPrintCurOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintCurOrder.Click
        ' The report opens only for a selected row whose column 1 value exists as a sales-out
        ' order, which excludes the header and the totals row.
        If FlexGrid.Row > 0 AndAlso Not (FlexGrid.Item(FlexGrid.Row, 1) Is Nothing) AndAlso MyBllWareOut.Exists(FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim) Then
            Dim mRpt As New RptWareInOut
            mRpt.OrderID = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
            mRpt.OrderType = RptWareInOut.OrderTypeEnum.WareOut
            mRpt.ShowPreview()
        End If
    End Sub

    Private Sub FlexGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGrid.MouseClick
        Dim mMouseRow As Integer
        ' A right click on a grid with data sets the flag to 1, and any other case sets it to 0.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso FlexGrid.Rows.Count > 1 Then
            mMouseRow = 1
        Else
            mMouseRow = 0
        End If
        ' Integer And Boolean works bitwise: True converts to -1, so 1 And -1 = 1 (true) while 0
        ' or False gives 0. The menu therefore appears only for a right click over a non-header
        ' row.
        If mMouseRow And (FlexGrid.MouseRow > 0) Then
            FlexGrid.Row = FlexGrid.MouseRow
            ContextMenuOrder.Show(FlexGrid, e.X, e.Y)
        End If
    End Sub

    Private Sub 修改单据EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改单据EToolStripMenuItem.Click
        Dim OrderID As String = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
        ' Exists rejects the totals row's "合计" text, so only a real order opens FrmWareOut, in
        ' edit mode for that ID, as an MDI child of FrmMain.
        If MyBllWareOut.Exists(OrderID) Then
            Dim mfrm As New FrmWareOut
            mfrm.isAdding = False
            mfrm.isEditing = True
            mfrm.isEditingID = OrderID
            mfrm.MdiParent = FrmMain
            mfrm.Show()
        End If
    End Sub

    Private Sub 查看单据LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看单据LToolStripMenuItem.Click
        Dim OrderID As String = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
        ' Opens the same RptWareInOut preview as BtnPrintCurOrder, but for the row chosen through
        ' the context menu.
        If MyBllWareOut.Exists(OrderID) Then
            Dim mRpt As New RptWareInOut
            mRpt.OrderID = OrderID
            mRpt.OrderType = RptWareInOut.OrderTypeEnum.WareOut
            mRpt.ShowPreview()
        End If
    End Sub

#End Region

End Class
