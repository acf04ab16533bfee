' Searches customer money records whose OrderType is 3 and whose amount is nonzero, then lists
' them in a grid with a total row at the bottom. On load, the form fills the customer lookup and
' the pay type list. BuildSQLWhere turns the checked filters into a WHERE string, and
' BtnFind_Click runs that string and writes one tab-delimited grid row per record. The print
' button, the right-click menu and its items all read the order ID from column 1 of the selected
' grid row, so they depend on the row layout that BtnFind_Click builds.
Imports MELSALIN.BLL
Imports MELSALIN.Common
Imports C1.Win.C1FlexGrid

Public Class FrmFindWareOutBackPay
    Private MyBllCustomerMoney As New CustomerMoney
    Private MyBllCustomer As New Customer
    ''' <summary>
    ''' The customer lookup shows customers sorted by name. The CustomerID column has width 0, so it
    ''' is hidden, but ValueMember still makes the ID the EditValue that BuildSQLWhere filters on.
    ''' </summary>
    Private Sub FrmFindWareOutBack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '客户
        Dim dvCustomer As DataView = MyBllCustomer.GetAllList.Tables(0).DefaultView
        dvCustomer.Sort = "CustomerName"
        With Me.CboCustomer.Properties
            .Columns.Clear()
            .DataSource = dvCustomer
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerID", "客户编号", 0))
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerName", "客户名称", 150))
            .DisplayMember = "CustomerName"
            .ValueMember = "CustomerID"
            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With

        RefreshPayType()
    End Sub

    ''' <summary>
    ''' Pay types are added as plain trimmed names. BuildSQLWhere compares the combo's text directly
    ''' with the PayType column, so the stored value must equal the name.
    ''' </summary>
    Private Sub RefreshPayType()
        Dim bllPayType As New PayType
        Dim dtb As DataTable = bllPayType.GetAllList.Tables(0)
        With CboPayType.Properties
            .Items.Clear()
            For Each dr As DataRow In dtb.Rows
                .Items.Add(dr("PayTypeName").ToString.Trim)
            Next
        End With
    End Sub
    
    ''' <summary>
    ''' Setting Rows.Count to 1 keeps only the header row. Each record line starts with a tab, so
    ''' column 0 stays empty and OrderID lands in column 1, where the other handlers look for it.
    ''' </summary>
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        '组织SQL

        Dim strWhere As String = BuildSQLWhere()
        Dim dSum As Decimal = 0
        Try
            Dim dv As DataView
            dv = MyBllCustomerMoney.GetList(strWhere).Tables(0).DefaultView
            Me.FlexGrid.Rows.Count = 1
            Dim strItem As String = ""
           
            For Each drv As DataRowView In dv
                strItem = ""
                strItem &= vbTab & String.Format("{0}", drv("OrderID").ToString.Trim)
                ' Fetches the customer model once per record to show the name instead of the ID.
                strItem &= vbTab & String.Format("{0}", MyBllCustomer.GetModel(drv("CustomerID").ToString.Trim).CustomerName.Trim)
                strItem &= vbTab & String.Format("{0}", drv("PayMoneyMan").ToString.Trim)
                strItem &= vbTab & String.Format("{0}", drv("ReceiptMoneyMan").ToString.Trim)
                strItem &= vbTab & String.Format("{0}", Format(drv("MoneyDate"), "yyyy-MM-dd"))
                strItem &= vbTab & String.Format("{0}", Format(drv("Money"), "0.00"))
                strItem &= vbTab & String.Format("{0}", drv("PayType").ToString.Trim)
                strItem &= vbTab & String.Format("{0}", drv("PayTicketID").ToString.Trim)
                strItem &= vbTab & String.Format("{0}", drv("Remark").ToString.Trim)
                FlexGrid.AddItem(strItem)

                ' Money must be numeric and not null here, otherwise the exception goes to the
                ' message box below. For example, amounts of 100.5 and -20 give a total of 80.50.
                dSum += drv("Money")
            Next
            strItem = ""
            ' The first five columns of the total row hold the same text. With merging restricted
            ' to the last row, those cells merge into a single total label.
            strItem &= vbTab & String.Format("{0}", "合计")
            strItem &= vbTab & String.Format("{0}", "合计")
            strItem &= vbTab & String.Format("{0}", "合计")
            strItem &= vbTab & String.Format("{0}", "合计")
            strItem &= vbTab & String.Format("{0}", "合计")
            strItem &= vbTab & String.Format("{0}", Format(dSum, "0.00"))
            strItem &= vbTab & String.Format("{0}", "")
            strItem &= vbTab & String.Format("{0}", "")
            strItem &= vbTab & String.Format("{0}", "")
            FlexGrid.AddItem(strItem)
            FlexGrid.AllowMerging = AllowMergingEnum.RestrictCols
            FlexGrid.Rows(FlexGrid.Rows.Count - 1).AllowMerging = True
            FlexGrid.Refresh()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
        ' Selects the first data row. When no record matches, row 1 is the total row, and the
        ' print and menu handlers then find no order with that ID.
        If Me.FlexGrid.Rows.Count > 1 Then Me.FlexGrid.Row = 1
    End Sub
    Private Function BuildSQLWhere() As String

        ' Every optional filter is appended with AND and doubles single quotes before quoting the
        ' value, so a value of O'Neil becomes O''Neil.
        Dim strWhere As String = "OrderType=3 and [Money] <> 0"

        If Me.ChkID.Checked Then
            strWhere &= " And OrderID='" & Me.TxtID.Text.Trim.Replace("'", "''") & "'"
        End If
        If Me.ChkCustomer.Checked AndAlso Not Me.CboCustomer.EditValue Is Nothing Then
            strWhere &= " And CustomerID='" & Me.CboCustomer.EditValue.ToString.Trim.Replace("'", "''") & "'"
        End If
        If Me.ChkEventMan.Checked Then
            strWhere &= " And PayMoneyMan='" & Me.TxtEventMan.Text.Trim.Replace("'", "''") & "'"
        End If

        ' Both dates are formatted as yyyy-MM-dd, so the range is inclusive from DateSmall to
        ' DateLarge.
        If Me.ChkDate.Checked Then
            strWhere &= "And MoneyDate >='" & Format(Me.DateSmall.Value, "yyyy-MM-dd") & "' And MoneyDate <='" & Format(Me.DateLarge.Value, "yyyy-MM-dd") & "'"
        End If

        If Me.ChkPayType.Checked Then
            strWhere &= " And PayType='" & Me.CboPayType.Text.Trim.Replace("'", "''") & "'"
        End If
        Return strWhere
    End Function

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub BtnPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintList.Click
        ' Prints the grid as it is shown, total row included, and stretches the last column to
        ' fill the page.
        FlexGrid.PrintGrid("销售退款单列表", PrintGridFlags.ExtendLastCol)
    End Sub

    Private Sub BtnPrintCurOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintCurOrder.Click
        ' The guard skips the header, empty cells and the total row, because a total label never
        ' matches an existing order ID.
        If FlexGrid.Row > 0 AndAlso Not FlexGrid.Item(FlexGrid.Row, 1) Is Nothing AndAlso MyBllCustomerMoney.Exists(FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim) Then
            Dim rpt As New RptMoneyInOut
            rpt.OrderID = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
            rpt.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareOutBackPay
            rpt.ShowPreview()
        End If
    End Sub


    ''' <summary>
    ''' Opens the order menu only for a right-click on a data row, and only when the grid has more
    ''' than its header row.
    ''' </summary>
    Private Sub FlexGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGrid.MouseClick
        '先判断当前单元格是否有数据，若有数据，则弹出编辑对话框
        Dim intCanEdit As Integer '可编辑的标志
        If e.Button <> Windows.Forms.MouseButtons.Right OrElse FlexGrid.Rows.Count <= 1 Then
            intCanEdit = 0
        Else
            intCanEdit = 1
        End If
        ' And works here as an integer bitwise operation, and a nonzero result counts as True. The
        ' selection moves to the clicked row first so the menu items act on that row.
        If intCanEdit And If(FlexGrid.MouseRow > 0, 1, 0) Then
            FlexGrid.Row = FlexGrid.MouseRow
            ContextMenuOrder.Show(FlexGrid, e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' A payment with no ParentOrderID opens its own edit form as a modal dialog. Otherwise, the
    ''' parent order opens for editing as a non-modal MDI child of the main form.
    ''' </summary>
    Private Sub 修改单据EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改单据EToolStripMenuItem.Click
        Dim orderID As String = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
        If MyBllCustomerMoney.Exists(orderID) Then '存在
            Dim parentOrderID As String = MyBllCustomerMoney.GetModel(orderID).ParentOrderID
            If parentOrderID = "" Then
                Dim frm As New FrmWareOutBackPay
                frm.isAdding = False
                frm.isEditing = True
                frm.isEditingID = orderID
                frm.ShowDialog()
            Else
                Dim frm As New FrmWareOutBack
                frm.isAdding = False
                frm.isEditing = True
                frm.isEditingID = parentOrderID
                frm.MdiParent = My.Forms.FrmMain
                frm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the same report preview that the print-current-order button shows.
    ''' </summary>
    Private Sub 查看单据LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看单据LToolStripMenuItem.Click
        Dim orderID As String = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
        If MyBllCustomerMoney.Exists(orderID) Then '存在
            Dim rpt As New RptMoneyInOut
            rpt.OrderID = orderID
            rpt.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareOutBackPay
            rpt.ShowPreview()
        End If

    End Sub
End Class
