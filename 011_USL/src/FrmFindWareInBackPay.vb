''' <summary>
''' A search form for supplier refund-payment records. On load, it fills a supplier lookup and a
''' pay-type list. BuildSQLWhere turns the checked filter boxes into a WHERE string, and BtnFind
''' passes that string to MyBllProvideMoney.GetList to fill FlexGrid, ending with a total row. Every
''' later action (printing, viewing, editing) reads the order ID from column 1 of the grid's current
''' row, so the grid layout from BtnFind_Click and the row selection from the right-click handler
''' must stay in step.
''' </summary>
Public Class FrmFindWareInBackPay
    ''' <summary>
    ''' Shared by the search, print and menu handlers, which all look up refund records through it.
    ''' </summary>
    Dim MyBllProvideMoney As New MELSALIN.BLL.ProvideMoney
    ''' <summary>
    ''' Used on load for the supplier list and again once per result row to turn ProvideID into a
    ''' name.
    ''' </summary>
    Dim MyBllProvide As New MELSALIN.BLL.Provide
    Private Sub FrmFindWareInBack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '供应商
        Dim dvProvide As DataView = MyBllProvide.GetAllList.Tables(0).DefaultView
        ' Sorting the view by name orders the dropdown alphabetically; the bound value stays
        ' ProvideID, which BuildSQLWhere reads through EditValue.
        dvProvide.Sort = "ProvideName"
        With Me.CboProvide.Properties
            .Columns.Clear()
            .DataSource = dvProvide
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ProvideID", "供应商编号", 0))
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ProvideName", "供应商名称", 150))
            .DisplayMember = "ProvideName"
            .ValueMember = "ProvideID"
            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With
        '资金类型
        Me.RefreshPayType()
    End Sub
    Private Sub RefreshPayType()
        Dim dtPayType As DataTable
        Dim bllPayType As New MELSALIN.BLL.PayType
        dtPayType = bllPayType.GetAllList.Tables(0)
        With Me.CboPayType.Properties
            .Items.Clear()
            Dim drPayType As DataRow
            For Each drPayType In dtPayType.Rows
                .Items.Add(drPayType.Item("PayTypeName").ToString.Trim)
            Next
        End With
    End Sub
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Dim StrWhere As String
        StrWhere = Me.BuildSQLWhere
        Dim decSum As Decimal = 0
        Try
            Dim MyCurDV As DataView = Me.MyBllProvideMoney.GetList(StrWhere).Tables(0).DefaultView
            'FlexGrid污底层优化
            FlexGrid.Rows.Count = 1
            Dim drv As DataRowView
            Dim strLine As String = ""
            For Each drv In MyCurDV
                strLine = ""
                ' Each line starts with a tab, so column 0 stays empty and OrderID lands in column
                ' 1; the handlers below rely on that column.
                strLine = strLine & vbTab & String.Format("{0}", drv("OrderID").ToString.Trim)
                strLine = strLine & vbTab & String.Format("{0}", Me.MyBllProvide.GetModel(drv("ProvideID").ToString.Trim).ProvideName.Trim)
                strLine = strLine & vbTab & String.Format("{0}", drv("PayMoneyMan").ToString.Trim)
                strLine = strLine & vbTab & String.Format("{0}", drv("ReceiptMoneyMan").ToString.Trim)
                strLine = strLine & vbTab & String.Format("{0}", Format(drv("MoneyDate"), "yyyy-MM-dd"))
                strLine = strLine & vbTab & String.Format("{0}", Format(drv("Money"), "0.00"))
                strLine = strLine & vbTab & String.Format("{0}", drv("PayType").ToString.Trim)
                strLine = strLine & vbTab & String.Format("{0}", drv("PayTicketID").ToString.Trim)
                strLine = strLine & vbTab & String.Format("{0}", drv("Remark").ToString.Trim)
                FlexGrid.AddItem(strLine)
                ' Accumulates the Money column for the total row; two rows of 12.50 and 7.50 give
                ' 20.00.
                decSum = decSum + drv("Money")
            Next
            strLine = ""
            ' Columns 1 to 5 all get the same label so they can merge into a single cell, and the
            ' sum falls into column 6 under Money.
            strLine = strLine & vbTab & String.Format("{0}", "合计")
            strLine = strLine & vbTab & String.Format("{0}", "合计")
            strLine = strLine & vbTab & String.Format("{0}", "合计")
            strLine = strLine & vbTab & String.Format("{0}", "合计")
            strLine = strLine & vbTab & String.Format("{0}", "合计")

            strLine = strLine & vbTab & String.Format("{0}", Format(decSum, "0.00"))

            strLine = strLine & vbTab & String.Format("{0}", "")
            strLine = strLine & vbTab & String.Format("{0}", "")
            strLine = strLine & vbTab & String.Format("{0}", "")
            FlexGrid.AddItem(strLine)

            Me.FlexGrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
            ' Merging is switched on only for the last row, the total row, so identical data cells
            ' in the result rows are never merged.
            Me.FlexGrid.Rows(Me.FlexGrid.Rows.Count - 1).AllowMerging = True
            Me.FlexGrid.Refresh()
        Catch myExp As Exception
            MsgBox("出错了！ 错误描述：" & myExp.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
        ' The total row is added even when nothing matches, giving two rows, so Row 1 can then be
        ' the total row itself.
        If Me.FlexGrid.Rows.Count > 1 Then
            Me.FlexGrid.Row = 1
        End If
    End Sub
    Private Function BuildSQLWhere() As String
        Dim strWhere As String
        ' Every filter starts from OrderType=3 and leaves out zero amounts; each checked box
        ' appends one more AND clause.
        strWhere = "OrderType=3 and [Money] <> 0"
        If Me.ChkID.Checked = True Then
            ' Single quotes are doubled before being put inside the literal. For example, an ID of
            ' A'1 yields OrderID='A''1'.
            strWhere = strWhere & " And OrderID='" & Me.TxtID.Text.Trim.Replace("'", "''") & "'"
        End If
        If Me.ChkProvide.Checked = True Then
            ' If the box is checked but no supplier is chosen, this filter is silently dropped.
            If Me.CboProvide.EditValue IsNot Nothing Then
                strWhere = strWhere & " And ProvideID='" & Me.CboProvide.EditValue.ToString.Trim.Replace("'", "''") & "'"
            End If
        End If
        If Me.ChkEventMan.Checked = True Then
            strWhere = strWhere & " And ReceiptMoneyMan='" & Me.TxtEventMan.Text.Trim.Replace("'", "''") & "'"
        End If
        If Me.ChkDate.Checked = True Then
            ' Both bounds are inclusive and sent as yyyy-MM-dd text, so the order in which the
            ' user sets the two pickers matters.
            strWhere = strWhere & " And MoneyDate >='" & Format(Me.DateSmall.Value, "yyyy-MM-dd") & "' And MoneyDate <='" & Format(Me.DateLarge.Value, "yyyy-MM-dd") & "'"
        End If
        If Me.ChkPayType.Checked = True Then
            strWhere = strWhere & " And PayType='" & Me.CboPayType.Text.Trim.Replace("'", "''") & "'"
        End If
        Return strWhere
    End Function

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub BtnPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintList.Click
        Me.FlexGrid.PrintGrid("采购退款单列表", C1.Win.C1FlexGrid.PrintGridFlags.FitToPage)
    End Sub

    Private Sub BtnPrintCurOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintCurOrder.Click
        If Me.FlexGrid.Row > 0 Then
            ' The value in column 1 must pass Exists before the report opens; on the total row,
            ' that value is the 合计 label.
            If Me.FlexGrid.Item(Me.FlexGrid.Row, 1) IsNot Nothing AndAlso Me.MyBllProvideMoney.Exists(Me.FlexGrid.Item(Me.FlexGrid.Row, 1).ToString.Trim) Then
                Dim frmRptMoneyInOut As New RptMoneyInOut()
                frmRptMoneyInOut.OrderID = Me.FlexGrid.Item(Me.FlexGrid.Row, 1).ToString.Trim
                frmRptMoneyInOut.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareInBackPay
                frmRptMoneyInOut.ShowPreview()
            End If
        End If
    End Sub

    Private Sub FlexGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGrid.MouseClick
        ' Only a right-click on a data row opens the menu, since MouseRow is 0 on the header. It
        ' first moves the current row there, because both menu handlers read FlexGrid.Row rather
        ' than the mouse position.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso FlexGrid.Rows.Count > 1 And FlexGrid.MouseRow > 0 Then
            FlexGrid.Row = FlexGrid.MouseRow
            ContextMenuOrder.Show(FlexGrid, e.X, e.Y)
        End If
    End Sub

    Private Sub 修改单据EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改单据EToolStripMenuItem.Click
        Dim ID As String = Me.FlexGrid.Item(Me.FlexGrid.Row, 1).ToString.Trim
        If Me.MyBllProvideMoney.Exists(ID) Then
            Dim strParentorderid As String = Me.MyBllProvideMoney.GetModel(ID).ParentOrderID
            ' A refund without a parent order is edited in its own dialog, shown modally.
            ' Otherwise, the parent order is opened instead as a non-modal child window of
            ' FrmMain, keyed by the parent ID.
            If strParentorderid = "" Then
                Dim frmWareInBackPay As New FrmWareInBackPay
                frmWareInBackPay.isAdding = False
                frmWareInBackPay.isEditing = True
                frmWareInBackPay.isEditingID = ID
                frmWareInBackPay.ShowDialog()
            Else
                Dim frmWareInBack As New FrmWareInBack
                frmWareInBack.isAdding = False
                frmWareInBack.isEditing = True
                frmWareInBack.isEditingID = strParentorderid
                frmWareInBack.MdiParent = My.Forms.FrmMain
                frmWareInBack.Show()
            End If
        End If
    End Sub

    Private Sub 查看单据LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看单据LToolStripMenuItem.Click
        Dim ID As String = Me.FlexGrid.Item(Me.FlexGrid.Row, 1).ToString.Trim
        If Me.MyBllProvideMoney.Exists(ID) Then
            Dim frmRptMoneyInOut As New RptMoneyInOut()
            frmRptMoneyInOut.OrderID = ID
            frmRptMoneyInOut.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareInBackPay
            frmRptMoneyInOut.ShowPreview()
        End If
    End Sub
End Class
