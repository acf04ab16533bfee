''' <summary>
''' Searches sales-return orders by optional filters, lists them in FlexGrid with a closing totals
''' row, and shows the selected order's lines in FlexGridWare. BtnFind_Click passes the where-clause
''' from BuildSQLWhere to the BLL, fills the order grid, selects the first order and calls
''' RefreshWareDetail. Selection changes call RefreshWareDetail again. After a search the last
''' order-grid row holds totals, so code that reads an order ID from column 1 either skips that row
''' or moves the selection off it. The print buttons and the right-click menu act on the currently
''' selected order.
''' </summary>
Public Class FrmFindWareOutBack
    ''' <summary>
    ''' One BLL instance per table, reused by every handler; the customer object supplies both the
    ''' lookup list and the per-row customer names in the search results.
    ''' </summary>
    Dim MyBllWareOutBack As New MELSALIN.BLL.WareOutBack
    Dim MyBllWareOutBackDetail As New MELSALIN.BLL.WareOutBackDetail
    Dim MyBllCustomer As New MELSALIN.BLL.Customer

    Private Sub FrmFindWareOutBack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyDateView As DataView
        ' Sorting by name orders the drop-down list without changing the IDs that are stored as
        ' the value.
        MyDateView = MyBllCustomer.GetAllList().Tables(0).DefaultView
        MyDateView.Sort = "CustomerName"

        With CboCustomer.Properties
            .Columns.Clear()
            .DataSource = MyDateView

            ' A width of 0 hides the ID column, yet ValueMember keeps EditValue as the CustomerID
            ' that BuildSQLWhere filters on.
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

        Dim StrSQL As String = BuildSQLWhere()
        Dim TotalAmount, TotalFirstMoney As Decimal
        TotalAmount = 0
        TotalFirstMoney = 0
        Try
            Dim MyDateView As DataView
            Dim MyDataRowView As DataRowView


            MyDateView = MyBllWareOutBack.GetList(StrSQL).Tables(0).DefaultView
            ' Clears all rows except the header, so each search replaces the previous results
            ' instead of adding to them.
            FlexGrid.Rows.Count = 1

            Dim MyStr As String
            MyStr = ""
            For Each MyDataRowView In MyDateView
                MyStr = ""
                '定义的行格式 Chr(9)是Tab键的ASI码
                MyStr = MyStr & Chr(9) & String.Format("{0}", MyDataRowView("OrderID").ToString.Trim)
                ' Each order costs one extra customer lookup to turn its stored ID into a display
                ' name.
                MyStr = MyStr & Chr(9) & String.Format("{0}", MyBllCustomer.GetModel(MyDataRowView("CustomerID").ToString.Trim).CustomerName.Trim)
                ' Accepts both a numeric 1 and a boolean True from the column, so either storage
                ' form shows as 是; anything else shows as 否.
                MyStr = MyStr & Chr(9) & String.Format("{0}", IIf(MyDataRowView("WhetherOver").ToString.Trim = "1" Or MyDataRowView("WhetherOver").ToString.Trim.ToUpper = "TRUE", "是", "否"))
                MyStr = MyStr & Chr(9) & String.Format("{0}", MyDataRowView("OrderMan").ToString.Trim)
                MyStr = MyStr & Chr(9) & String.Format("{0}", Format(MyDataRowView("OrderDate"), "yyyy-MM-dd"))
                MyStr = MyStr & Chr(9) & String.Format("{0}", Format(MyDataRowView("ShouldMoney"), "0.00"))
                MyStr = MyStr & Chr(9) & String.Format("{0}", Format(MyDataRowView("FirstMoney"), "0.00"))
                MyStr = MyStr & Chr(9) & String.Format("{0}", MyDataRowView("Remark").ToString.Trim)

                FlexGrid.AddItem(MyStr)
                ' The sums run in Decimal so that the totals row matches the two-decimal amounts
                ' shown above it.
                TotalAmount = TotalAmount + MyDataRowView("ShouldMoney")
                TotalFirstMoney = TotalFirstMoney + MyDataRowView("FirstMoney")
            Next
            MyStr = ""
            ' Columns 1 to 5 hold the same text so that merging can join them into one wide label.
            MyStr = MyStr & Chr(9) & String.Format("{0}", "合计")
            MyStr = MyStr & Chr(9) & String.Format("{0}", "合计")
            MyStr = MyStr & Chr(9) & String.Format("{0}", "合计")
            MyStr = MyStr & Chr(9) & String.Format("{0}", "合计")
            MyStr = MyStr & Chr(9) & String.Format("{0}", "合计")
            MyStr = MyStr & Chr(9) & String.Format("{0}", Format(TotalAmount, "0.00"))
            MyStr = MyStr & Chr(9) & String.Format("{0}", Format(TotalFirstMoney, "0.00"))
            MyStr = MyStr & Chr(9) & String.Format("{0}", "")
            FlexGrid.AddItem(MyStr)

            ' RestrictCols combined with AllowMerging on the last row alone means only the totals
            ' row has its equal neighbouring cells merged.
            FlexGrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
            FlexGrid.Rows(FlexGrid.Rows.Count - 1).AllowMerging = True
            FlexGrid.Refresh()

        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try

        ' For example, 3 orders give 5 rows: header 0, orders 1 to 3, totals 4. A count above 2
        ' means at least one order exists, so row 1 is selected.
        If FlexGrid.Rows.Count > 2 Then
            FlexGrid.Row = 1
        End If
        ' Runs even after a failed search, clearing or refreshing the detail grid for whatever row
        ' is now selected.
        RefreshWareDetail()
    End Sub

    '   选择改变或者排序后
    Private Sub FlexGrid_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles FlexGrid.AfterSelChange

        '禁止统计行
        If FlexGrid.Rows.Count > 2 Then
            '   如果是统计行就跳到上一行
            If FlexGrid.Row = FlexGrid.Rows.Count - 1 Then
                ' The last row is the totals row, so selection is moved up to the last order. A
                ' count of 2 is header plus totals with no orders; the selection then stays and
                ' RefreshWareDetail shows no details for it.
                FlexGrid.Row = FlexGrid.Rows.Count - 2
            End If
        End If

        ' Runs after the redirect above, so the details always match the row that ends up
        ' selected.
        RefreshWareDetail()
    End Sub

    Private Sub RefreshWareDetail()
        ' The detail grid is emptied first, so the header, the totals row or a failed query all
        ' leave it blank.
        FlexGridWare.Rows.Count = 1
        If FlexGrid.Row > 0 Then
            ' Rows.Count - 1 is the totals row, so only order rows between the header and the
            ' totals lead to a detail query.
            If FlexGrid.Row < FlexGrid.Rows.Count - 1 Then
                Dim OrderID As String
                OrderID = FlexGrid(FlexGrid.Row, 1)

                Dim MyStrWhere As String
                Dim MyDateView As DataView
                Dim MyDataRowView As DataRowView
                ' Single quotes are doubled so that an ID such as A'1 becomes 'A''1' and stays
                ' inside the string literal.
                MyStrWhere = "OrderID='" + Replace(OrderID, "'", "''") + "'"
                Try
                    MyDateView = MyBllWareOutBackDetail.GetList(MyStrWhere).Tables(0).DefaultView

                    Dim MyStr As String
                    For Each MyDataRowView In MyDateView
                        MyStr = ""
                        '定义的行格式 Chr(9)是Tab键的ASI码
                        MyStr = MyStr & Chr(9) & String.Format("{0}", MyDataRowView("WareID").ToString.Trim)
                        MyStr = MyStr & Chr(9) & String.Format("{0}", MyDataRowView("WareName").ToString.Trim)
                        MyStr = MyStr & Chr(9) & String.Format("{0}", MyDataRowView("Unit").ToString.Trim)
                        MyStr = MyStr & Chr(9) & String.Format("{0}", MyDataRowView("Material").ToString.Trim)
                        MyStr = MyStr & Chr(9) & String.Format("{0}", MyDataRowView("Spec").ToString.Trim)
                        MyStr = MyStr & Chr(9) & String.Format("{0}", Format(MyDataRowView("Price"), "0.00"))
                        MyStr = MyStr & Chr(9) & String.Format("{0}", MyDataRowView("Amount").ToString.Trim)

                        FlexGridWare.AddItem(MyStr)
                    Next
                Catch ex As Exception
                    MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
                End Try

                ' Selects the first detail line when the order has any lines.
                If FlexGridWare.Rows.Count > 1 Then
                    FlexGridWare.Row = 1
                End If
            End If
        End If
    End Sub

    Private Function BuildSQLWhere() As String
        Dim StrWhere As String

        '@1 做笛卡尔集
        StrWhere = "''=''"

        '@2 拼条件公共部分
        '本单号
        If ChkID.Checked = True Then
            StrWhere = StrWhere & " And OrderID='" & Replace(TxtID.Text.Trim, "'", "''") & "'"
        End If

        '客户
        If ChkCustomer.Checked = True Then
            ' If the customer box is ticked but no customer is chosen, no customer filter is
            ' added.
            If CboCustomer.EditValue IsNot Nothing Then
                StrWhere = StrWhere & " And CustomerID='" & Replace(CboCustomer.EditValue.ToString.Trim, "'", "''") & "'"
            End If
        End If

        '生成人
        If ChkEventMan.Checked = True Then
            StrWhere = StrWhere & " And OrderMan='" & Replace(TxtEventMan.Text.Trim, "'", "''") & "'"
        End If

        '生成日期
        If ChkDate.Checked = True Then
            ' Both dates are inclusive bounds written as yyyy-MM-dd text and compared with
            ' OrderDate.
            StrWhere = StrWhere & "And OrderDate >='" & Format(DateSmall.Value, "yyyy-MM-dd") & "' And OrderDate <='" & Format(DateLarge.Value, "yyyy-MM-dd") & "'"
        End If

        '是否完成
        If CheckBox1.Checked = True Then
            ' The radio pair only matters when CheckBox1 is ticked; otherwise completed and open
            ' orders are both returned.
            If RadioYes.Checked = True Then
                StrWhere = StrWhere & "And WhetherOver=1"
            Else
                StrWhere = StrWhere & "And WhetherOver=0"
            End If
        End If
        Return StrWhere
    End Function

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub BtnPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintList.Click
        ' Prints the grid as shown, totals row included, scaled to the page width.
        FlexGrid.PrintGrid("销售退货单列表", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth)
    End Sub

    Private Sub BtnPrintDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintDetail.Click
        FlexGridWare.PrintGrid("销售退货单明细", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth)
    End Sub

    Private Sub BtnPrintCurOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintCurOrder.Click
        ' Skips the header row, the totals row and empty cells.
        If FlexGrid.Row > 0 AndAlso FlexGrid.Row < FlexGrid.Rows.Count - 1 AndAlso FlexGrid(FlexGrid.Row, 1) IsNot Nothing Then
            ' Previews the same report that the view menu item opens, for the order ID in column 1
            ' of the selected row.
            Dim frm As New RptWareInOut
            frm.OrderID = FlexGrid(FlexGrid.Row, 1).ToString.Trim
            frm.OrderType = RptWareInOut.OrderTypeEnum.WareOutBack
            frm.ShowPreview()
        End If
    End Sub

#Region "单据右键菜单"
    Private Sub FlexGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGrid.MouseClick

        Dim BitMask As Integer

        ' BitMask is 1 only for a right click on a grid that has at least one row below the
        ' header.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If FlexGrid.Rows.Count > 1 Then
                BitMask = 1
            End If
        End If

        If BitMask And FlexGrid.MouseRow > 0 Then 'body cells and right mouse button
            ' The menu handlers read FlexGrid.Row, so the selection is moved to the clicked row
            ' before the menu opens.
            FlexGrid.Row = FlexGrid.MouseRow
            ContextMenuOrder.Show(Me.FlexGrid, e.X, e.Y)
        End If
    End Sub

    Private Sub 修改单据EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改单据EToolStripMenuItem.Click
        Dim Str As String
        Str = FlexGrid(FlexGrid.Row, 1).ToString.Trim

        ' Exists checks the ID against the database again, so a row whose order has since been
        ' removed opens nothing.
        If MyBllWareOutBack.Exists(Str) Then
            Dim frm As New FrmWareOutBack
            ' Sets the flags and the ID that switch FrmWareOutBack into editing this order instead
            ' of creating one, and shows it as a child of the main form.
            frm.isAdding = False
            frm.isEditing = True
            frm.isEditingID = Str

            '出库对话框
            frm.MdiParent = My.Forms.FrmMain
            frm.Show()
        End If
    End Sub

    Private Sub 查看单据LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看单据LToolStripMenuItem.Click
        Dim Str As String
        Str = FlexGrid(FlexGrid.Row, 1).ToString.Trim

        ' Opens the report preview only for an order that still exists, in the same way as
        ' BtnPrintCurOrder.
        If MyBllWareOutBack.Exists(Str) Then
            Dim frm As New RptWareInOut
            frm.OrderID = Str
            frm.OrderType = RptWareInOut.OrderTypeEnum.WareOutBack
            frm.ShowPreview()
        End If
    End Sub
#End Region
End Class
