' Searches stock-in orders and shows them in a master grid with a totals row, plus a detail grid
' of wares for the selected order. BuildSQLWhere turns the checked filter boxes into a where
' string, BtnFind_Click runs the query and fills FlexGrid, and RefreshWareDetail then loads
' FlexGridWare for the selected row. Both grids take their columns from tab-separated text, so the
' first field is left empty and the order ID ends up in column 1, which every handler below reads.
' The last FlexGrid row is always the totals row once a search has run, so selection and detail
' handlers step around it.
Imports System.Windows.Forms
Public Class FrmFindWareIn
    Private MyBllWareIn As New MELSALIN.BLL.WareIn
    Private MyBllWareInDetail As New MELSALIN.BLL.WareInDetail
    Private MyBllProvide As New MELSALIN.BLL.Provide

    ''' <summary>
    ''' Binds the supplier lookup to all suppliers sorted by name; the ID column gets width 0 so
    ''' only names show, while EditValue still returns ProvideID for BuildSQLWhere.
    ''' </summary>
    Private Sub FrmFindWareIn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyDataView As DataView
        MyDataView = MyBllProvide.GetAllList.Tables(0).DefaultView
        MyDataView.Sort = "ProvideName"
        With Me.CboProvide.Properties
            .Columns.Clear()
            .DataSource = MyDataView
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ProvideID", "供应商编号", 0))
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ProvideName", "供应商名称", 150))

            .DisplayMember = "ProvideName"
            .ValueMember = "ProvideID"
            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Dim WhereString As String
        WhereString = Me.BuildSQLWhere
        Dim rowTotal As DataRowView
        Dim TempStr As String
        Dim TotalShould As Decimal = 0
        Dim TotalFirst As Decimal = 0
        Dim MyDataView As DataView
        Try
            MyDataView = MyBllWareIn.GetList(WhereString).Tables(0).DefaultView
            ' Cuts the grid back to its header row before refilling, so repeated searches don't
            ' append.
            Me.FlexGrid.Rows.Count = 1
            TempStr = ""
            For Each rowTotal In MyDataView
                ' Each field is prefixed by a tab, so the leading empty field lands in column 0
                ' and OrderID in column 1.
                TempStr = ""
                TempStr = TempStr & vbTab & String.Format("{0}", rowTotal("OrderID").ToString.Trim) '"OrderID"
                ' Looks up the supplier name once per result row, so each row costs an extra BLL
                ' call.
                TempStr = TempStr & vbTab & String.Format("{0}", MyBllProvide.GetModel(rowTotal("ProvideID").ToString.Trim).ProvideName.Trim) '"ProvideID"
                ' Treats either "1" or "True" as finished, since the flag may come back as a
                ' number or a Boolean string.
                TempStr = TempStr & vbTab & String.Format("{0}", IIf(rowTotal("WhetherOver").ToString.Trim = "1" Or rowTotal("WhetherOver").ToString.Trim.ToUpper = "TRUE", "是", "否")) '"WhetherOver"
                TempStr = TempStr & vbTab & String.Format("{0}", rowTotal("OrderMan").ToString.Trim) '"OrderMan"
                TempStr = TempStr & vbTab & String.Format("{0}", Format(rowTotal("OrderDate"), "yyyy-MM-dd")) '"OrderDate"
                TempStr = TempStr & vbTab & String.Format("{0}", Format(rowTotal("ShouldMoney"), "0.00")) '"ShouldMoney"
                TempStr = TempStr & vbTab & String.Format("{0}", Format(rowTotal("FirstMoney"), "0.00")) '"FirstMoney"
                TempStr = TempStr & vbTab & String.Format("{0}", rowTotal("Remark").ToString.Trim) '"Remark"
                Me.FlexGrid.AddItem(TempStr)
                ' Sums the raw column values, so the totals match the row amounts even though
                ' those are shown rounded to two decimals.
                TotalShould += rowTotal("ShouldMoney")
                TotalFirst += rowTotal("FirstMoney")
            Next
            TempStr = ""
            ' The same label is repeated across the first five columns so merging can join them
            ' into one wide cell on the totals row.
            TempStr = TempStr & vbTab & String.Format("{0}", "合计") '"OrderID"
            TempStr = TempStr & vbTab & String.Format("{0}", "合计") '"ProvideID"
            TempStr = TempStr & vbTab & String.Format("{0}", "合计") '"WhetherOver"
            TempStr = TempStr & vbTab & String.Format("{0}", "合计") '"OrderMan"
            TempStr = TempStr & vbTab & String.Format("{0}", "合计") '"OrderDate"
            TempStr = TempStr & vbTab & String.Format("{0}", Format(TotalShould, "0.00")) '"ShouldMoney"
            TempStr = TempStr & vbTab & String.Format("{0}", Format(TotalFirst, "0.00")) '"FirstMoney"
            TempStr = TempStr & vbTab & String.Format("{0}", "") '"Remark"
            Me.FlexGrid.AddItem(TempStr)
            ' RestrictCols with AllowMerging set on just the last row limits cell merging to the
            ' totals row.
            FlexGrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
            Me.FlexGrid.Rows(Me.FlexGrid.Rows.Count - 1).AllowMerging = True
            Me.FlexGrid.Refresh()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "未知错误")
        End Try
        ' More than two rows means header, at least one order and the totals row; with 3 orders
        ' Rows.Count is 5 and row 1 is selected. With no orders only header and totals remain, so
        ' the detail grid is cleared instead.
        If Me.FlexGrid.Rows.Count > 2 Then
            Me.FlexGrid.Row = 1
            RefreshWareDetail()
        Else
            FlexGridWare.Rows.Count = 1
        End If
    End Sub
    ''' <summary>
    ''' If the user lands on the totals row, selection is moved up to the last order row, then the
    ''' detail grid is refreshed for whatever row is current.
    ''' </summary>
    Private Sub FlexGrid_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles FlexGrid.AfterSelChange
        If Me.FlexGrid.Rows.Count > 2 Then
            If Me.FlexGrid.Row = Me.FlexGrid.Rows.Count - 1 Then
                Me.FlexGrid.Row = Me.FlexGrid.Rows.Count - 2
            End If
        End If
        RefreshWareDetail()
    End Sub

    Private Sub RefreshWareDetail()
        ' Skips the header row 0 and the final totals row, so the detail grid keeps its previous
        ' content when neither holds an order.
        If Me.FlexGrid.Row > 0 AndAlso Me.FlexGrid.Row < Me.FlexGrid.Rows.Count - 1 Then
            Dim MyStr As String = Me.FlexGrid(Me.FlexGrid.Row, 1)
            ' Doubles single quotes in the order ID before embedding it in the condition string.
            Dim MyCondition As String = "OrderID='" & Replace(MyStr, "'", "''") & "'"
            Dim MyRowView As DataRowView
            Dim TempStr As String
            Try
                Dim MyDataView As DataView
                MyDataView = MyBllWareInDetail.GetList(MyCondition).Tables(0).DefaultView
                ' Clears the detail rows only after the query succeeds, so a failed query leaves
                ' the old details on screen.
                FlexGridWare.Rows.Count = 1
                For Each MyRowView In MyDataView
                    TempStr = ""
                    TempStr = TempStr & vbTab & String.Format("{0}", MyRowView("WareID").ToString.Trim)  '"WareID"
                    TempStr = TempStr & vbTab & String.Format("{0}", MyRowView("WareName").ToString.Trim)  '"WareName"
                    TempStr = TempStr & vbTab & String.Format("{0}", MyRowView("Unit").ToString.Trim)  '"Unit"
                    TempStr = TempStr & vbTab & String.Format("{0}", MyRowView("Material").ToString.Trim)  '"Material"
                    TempStr = TempStr & vbTab & String.Format("{0}", MyRowView("Spec").ToString.Trim)  '"Spec"
                    TempStr = TempStr & vbTab & String.Format("{0}", Format(MyRowView("Price"), "0.00"))  '"Price"
                    TempStr = TempStr & vbTab & String.Format("{0}", MyRowView("Amount").ToString.Trim)  '"Amount"
                    FlexGridWare.AddItem(TempStr)
                Next
            Catch ex As Exception
                MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "未知错误")
            End Try
            ' Selects the first ware row when at least one detail was loaded.
            If Me.FlexGridWare.Rows.Count > 1 Then
                Me.FlexGridWare.Row = 1
            End If
        End If
    End Sub

    Private Function BuildSQLWhere() As String
        ' Starts with an always-true comparison so every optional clause can simply be appended
        ' beginning with "And"; with no box checked the string matches all orders.
        Dim TempStr As String = "''=''"
        If ChkID.Checked Then
            TempStr = TempStr & " And OrderID='" & TxtID.Text.Trim.Replace("'", "''") & "'"
        End If
        ' The supplier filter is skipped when nothing is chosen in the lookup, even if its box is
        ' checked.
        If ChkProvide.Checked AndAlso Me.CboProvide.EditValue IsNot Nothing Then
            TempStr = TempStr & " And ProvideID='" & Me.CboProvide.EditValue.ToString.Trim.Replace("'", "''") & "'"
        End If
        If ChkEventMan.Checked Then
            TempStr = TempStr & " And OrderMan='" & TxtEventMan.Text.Trim.Replace("'", "''") & "'"
        End If
        If ChkDate.Checked Then
            ' Both date bounds are inclusive and formatted as yyyy-MM-dd text.
            TempStr = TempStr & "And OrderDate >='" & Format(DateSmall.Value, "yyyy-MM-dd") & "' And OrderDate <='" & Format(DateLarge.Value, "yyyy-MM-dd") & "'"
        End If
        If CheckBox1.Checked Then
            ' Filters on the finished flag as 1 or 0 depending on which radio button is checked.
            If RadioYes.Checked Then
                TempStr = TempStr & "And WhetherOver=1"
            Else
                TempStr = TempStr & "And WhetherOver=0"
            End If
        End If

        Return TempStr
    End Function

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub BtnPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintList.Click
        Me.FlexGrid.PrintGrid("采购进货单列表", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth)
    End Sub

    Private Sub BtnPrintDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintDetail.Click
        Me.FlexGridWare.PrintGrid("采购进货单明细", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth)
    End Sub

    Private Sub BtnPrintCurOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintCurOrder.Click
        ' Needs a data row with a column 1 value that BLL Exists accepts as a stored order ID
        ' before opening the report preview.
        If Me.FlexGrid.Row > 0 AndAlso Me.FlexGrid(Me.FlexGrid.Row, 1) IsNot Nothing AndAlso MyBllWareIn.Exists(Me.FlexGrid(Me.FlexGrid.Row, 1).ToString.Trim) Then
            Dim MyOrderForm As New RptWareInOut
            MyOrderForm.OrderID = Me.FlexGrid(Me.FlexGrid.Row, 1).ToString.Trim
            MyOrderForm.OrderType = RptWareInOut.OrderTypeEnum.WareIn
            MyOrderForm.ShowPreview()
        End If
    End Sub

    Private Sub FlexGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGrid.MouseClick
        ' Right clicks count only when the grid has rows beyond the header.
        Dim TempBool As Integer = If(e.Button = MouseButtons.Right AndAlso Me.FlexGrid.Rows.Count > 1, 1, 0)
        If TempBool And (FlexGrid.MouseRow > 0) Then
            ' Moves the selection to the clicked row first, so the context menu items act on the
            ' row under the pointer.
            FlexGrid.Row = FlexGrid.MouseRow
            Me.ContextMenuOrder.Show(FlexGrid, e.X, e.Y)
        End If
    End Sub

    Private Sub 修改单据EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改单据EToolStripMenuItem.Click
        ' Reads the order ID from column 1 of the current row, which the right click handler has
        ' set.
        Dim OrderID As String = Me.FlexGrid(Me.FlexGrid.Row, 1).ToString.Trim
        If MyBllWareIn.Exists(OrderID) Then
            ' Opens the entry form in edit mode for this order as an MDI child of FrmMain.
            Dim MyWarein As New FrmWareIn
            MyWarein.isAdding = False
            MyWarein.isEditing = True
            MyWarein.isEditingID = OrderID
            MyWarein.MdiParent = FrmMain
            MyWarein.Show()
        End If

    End Sub

    ''' <summary>
    ''' Shows the same stock-in report preview as the print current order button, for the row picked
    ''' by right click.
    ''' </summary>
    Private Sub 查看单据LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看单据LToolStripMenuItem.Click
        Dim OrderID As String = Me.FlexGrid(Me.FlexGrid.Row, 1).ToString.Trim
        If MyBllWareIn.Exists(OrderID) Then
            Dim MyOrderForm As New RptWareInOut
            MyOrderForm.OrderID = OrderID
            MyOrderForm.OrderType = RptWareInOut.OrderTypeEnum.WareIn
            MyOrderForm.ShowPreview()
        End If
    End Sub

End Class
