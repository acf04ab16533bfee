' Lists customer payment records matching filters the user enables, with a total row, and opens,
' prints or edits the selected record. Load fills the customer and pay-type pickers, BuildSQLWhere
' turns the checked filters into a WHERE string, and BtnFind_Click loads the matches into
' FlexGrid. The print, view and edit handlers read the order ID from column 1 of the current grid
' row, which the right-click handler sets before showing the context menu.
Imports MELSALIN.Common
Imports MELSALIN.Model
Imports C1.Win.C1FlexGrid

Public Class FrmFindWareOutPay
    Dim MyBllCustomerMoney As New MELSALIN.BLL.CustomerMoney
    Dim MyBllCustomer As New MELSALIN.BLL.Customer

    Private Sub FrmFindWareOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Customers are sorted by name for the lookup, and the ID column has width 0 so only names
        ' show, while EditValue still yields CustomerID for filtering.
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
        Call RefreshPayType()
    End Sub

    ''' <summary>
    ''' Fills the pay-type combo with trimmed names only, so the PayType filter compares the combo's
    ''' text rather than an ID.
    ''' </summary>
    Private Sub RefreshPayType()
        Dim booksTable As DataTable
        Dim myBook As MELSALIN.BLL.PayType = New MELSALIN.BLL.PayType
        booksTable = myBook.GetAllList.Tables(0)
        With CboPayType.Properties
            .Items.Clear()
            For Each myRow As DataRow In booksTable.Rows
                .Items.Add(myRow.Item("PayTypeName").ToString.Trim)
            Next
        End With
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Dim strFind As String
        strFind = BuildSQLWhere()
        Dim sum As Decimal = 0
        Try
            Dim dv As DataView = MyBllCustomerMoney.GetList(strFind).Tables(0).DefaultView
            ' Setting the count to 1 keeps the header row and drops the previous results,
            ' including the old total row.
            FlexGrid.Rows.Count = 1
            Dim myStr As String = ""
            For Each drv As DataRowView In dv
                myStr = ""
                ' Each string starts with a tab, so AddItem leaves column 0 empty and OrderID
                ' lands in column 1, the column the other handlers read.
                myStr = myStr & vbTab & String.Format("{0}", drv("OrderID").ToString.Trim)
                ' The customer name is fetched with one lookup per result row.
                myStr = myStr & vbTab & String.Format("{0}", MyBllCustomer.GetModel(drv("CustomerID").ToString.Trim).CustomerName.Trim)
                myStr = myStr & vbTab & String.Format("{0}", drv("PayMoneyMan").ToString.Trim)
                myStr = myStr & vbTab & String.Format("{0}", drv("ReceiptMoneyMan").ToString.Trim)
                myStr = myStr & vbTab & String.Format("{0}", Format(drv("MoneyDate"), "yyyy-MM-dd"))
                myStr = myStr & vbTab & String.Format("{0}", Format(drv("Money"), "0.00"))
                myStr = myStr & vbTab & String.Format("{0}", drv("PayType").ToString.Trim)
                myStr = myStr & vbTab & String.Format("{0}", drv("PayTicketID").ToString.Trim)
                myStr = myStr & vbTab & String.Format("{0}", drv("Remark").ToString.Trim)
                FlexGrid.AddItem(myStr)
                ' The total is a plain sum of the signed amounts, since the filter only drops zero
                ' amounts; for example 100.00 and -30.50 give a total of 69.50.
                sum = sum + drv("Money")
            Next
            myStr = ""
            ' The same label is repeated in columns 1 to 5 so that merging joins them into one
            ' wide cell.
            myStr = myStr & vbTab & String.Format("{0}", "合计")
            myStr = myStr & vbTab & String.Format("{0}", "合计")
            myStr = myStr & vbTab & String.Format("{0}", "合计")
            myStr = myStr & vbTab & String.Format("{0}", "合计")
            myStr = myStr & vbTab & String.Format("{0}", "合计")
            myStr = myStr & vbTab & String.Format("{0}", Format(sum, "0.00"))
            myStr = myStr & vbTab & String.Format("{0}", "")
            myStr = myStr & vbTab & String.Format("{0}", "")
            myStr = myStr & vbTab & String.Format("{0}", "")
            FlexGrid.AddItem(myStr)
            ' RestrictCols merges only rows whose own AllowMerging is set, so the next line limits
            ' merging to the total row.
            FlexGrid.AllowMerging = AllowMergingEnum.RestrictCols
            Me.FlexGrid.Rows(FlexGrid.Rows.Count - 1).AllowMerging = True
            FlexGrid.Refresh()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
        ' After a search, row 1 becomes current; if nothing matched, this is the total row.
        If FlexGrid.Rows.Count > 1 Then
            FlexGrid.Row = 1
        End If
    End Sub

    Private Function BuildSQLWhere() As String
        ' This base condition is always present, so each optional filter is appended with a
        ' leading "And". Doubling single quotes keeps the typed values inside their SQL string
        ' literals.
        BuildSQLWhere = "OrderType=1 and [Money] <> 0"
        If ChkID.Checked Then BuildSQLWhere = BuildSQLWhere & " And OrderID='" & TxtID.Text.Trim.Replace("'", "''") & "'"
        If ChkCustomer.Checked Then
            ' If the customer filter is checked but no customer is picked, the filter is skipped
            ' instead of failing.
            If Not CboCustomer.EditValue Is Nothing Then
                BuildSQLWhere = BuildSQLWhere & " And CustomerID='" & CboCustomer.EditValue.ToString.Trim.Replace("'", "''") & "'"
            End If
        End If
        If ChkEventMan.Checked Then BuildSQLWhere = BuildSQLWhere & " And ReceiptMoneyMan='" & TxtEventMan.Text.Trim.Replace("'", "''") & "'"
        ' Both bounds are inclusive and formatted as yyyy-MM-dd strings, and only the date part of
        ' each picker is used.
        If ChkDate.Checked Then BuildSQLWhere = BuildSQLWhere & " And MoneyDate >='" & Format(DateSmall.Value, "yyyy-MM-dd") & "' And MoneyDate <='" & Format(DateLarge.Value, "yyyy-MM-dd") & "'"
        If ChkPayType.Checked Then BuildSQLWhere = BuildSQLWhere & " And PayType='" & CboPayType.Text.Trim.Replace("'", "''") & "'"
    End Function

    Private Sub BtnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub BtnPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintList.Click
        FlexGrid.PrintGrid("销售收款单列表", PrintGridFlags.FitToPageWidth)
    End Sub

    Private Sub BtnPrintCurOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintCurOrder.Click
        ' The preview opens only when a data row is current, its column 1 has a value, and that
        ' value is accepted by Exists.
        If FlexGrid.Row > 0 AndAlso Not FlexGrid.Item(FlexGrid.Row, 1) Is Nothing AndAlso MyBllCustomerMoney.Exists(FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim) Then
            Dim PrintDlg As New RptMoneyInOut
            PrintDlg.OrderID = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
            PrintDlg.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareOutPay
            PrintDlg.ShowPreview()
        End If
    End Sub
    Private Sub FlexGrid_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGrid.MouseClick
        ' Right-clicking a data row makes it the current row, so the menu items below act on the
        ' clicked row.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso FlexGrid.Rows.Count > 1 And FlexGrid.MouseRow > 0 Then
            FlexGrid.Row = FlexGrid.MouseRow
            ContextMenuOrder.Show(FlexGrid, e.X, e.Y)
        End If
    End Sub

    Private Sub 修改单据EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改单据EToolStripMenuItem.Click
        ' This relies on the right-click handler having set the current row, and it reads column 1
        ' without checking for Nothing.
        Dim myOrderID As String = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
        If MyBllCustomerMoney.Exists(myOrderID) Then
            Dim parentOrderID As String = MyBllCustomerMoney.GetModel(myOrderID).ParentOrderID
            ' A payment with no parent is edited in its own modal form. Otherwise the parent order
            ' is opened for editing in a non-modal child window of the main window.
            If parentOrderID = "" Then
                Dim FrmEdit As New FrmWareOutPay
                FrmEdit.isAdding = False
                FrmEdit.isEditing = True
                FrmEdit.isEditingID = myOrderID
                FrmEdit.ShowDialog()
            Else
                Dim frm As New FrmWareOut
                frm.isAdding = False
                frm.isEditing = True
                frm.isEditingID = parentOrderID
                frm.MdiParent = FrmMain
                frm.Show()
            End If
        End If
    End Sub

    Private Sub 查看单据LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看单据LToolStripMenuItem.Click
        ' This shows the same preview as the print button, but without the null and row checks
        ' that handler does.
        Dim myOrderID As String = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
        If MyBllCustomerMoney.Exists(myOrderID) Then
            Dim PrintDlg As New RptMoneyInOut
            PrintDlg.OrderID = myOrderID
            PrintDlg.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareOutPay
            PrintDlg.ShowPreview()
        End If
    End Sub
End Class
