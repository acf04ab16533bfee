' Searches payment records (OrderType=1 with nonzero Money) and lists them in FlexGrid. On load it
' fills the supplier lookup and the pay-type list. Find turns the checked filter boxes into a
' WHERE clause, queries the records, and writes one tab-separated row per record plus a merged
' totals row. Column 1 of each grid row holds the order ID. The print, view and edit handlers read
' it from the current row and check it with Exists before opening a report or an edit form.
Imports System.Data.SqlClient
Imports MELSALIN.Common
Imports System.Object

Public Class FrmFindWareInPay
    Dim MyBllProvideMoney As New MELSALIN.BLL.ProvideMoney
    Dim MyBllProvide As New MELSALIN.BLL.Provide

    Private Sub FrmFindWareIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '供应商
        Dim dvProvide As DataView = MyBllProvide.GetAllList.Tables(0).DefaultView
        ' Sorting the view by name makes the dropdown list suppliers alphabetically.
        dvProvide.Sort = "ProvideName"
        With CboProvide.Properties
            .Columns.Clear()
            .DataSource = dvProvide

            ' Width 0 hides the ID column, but the ID is still the ValueMember, so EditValue is
            ' the ProvideID that BuildSQLWhere filters on.
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ProvideID", "供应商编号", 0))
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ProvideName", "供应商名称", 150))
            .DisplayMember = "ProvideName"
            .ValueMember = "ProvideID"
            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With

        RefreshPayType()

    End Sub

    ''' <summary>
    ''' Names are added as plain strings, and BuildSQLWhere compares CboPayType.Text with the
    ''' PayType column, so the filter matches only when stored values equal these trimmed names.
    ''' </summary>
    Private Sub RefreshPayType()
        Dim MyBll As New MELSALIN.BLL.PayType, t As DataTable = MyBll.GetAllList().Tables(0), row As DataRow
        With CboPayType.Properties
            .Items.Clear()
            For Each row In t.Rows
                .Items.Add(row("PayTypeName").ToString.Trim)
            Next
        End With
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Dim strWhere As String = BuildSQLWhere()
        Dim tMoney As Decimal = 0

        Try

            Dim dv As DataView = MyBllProvideMoney.GetList(strWhere).Tables(0).DefaultView
            ' Keeping only the first row clears earlier results before refilling.
            FlexGrid.Rows.Count = 1

            Dim drv As DataRowView
            Dim strData As String = ""
            For Each drv In dv
                strData = ""
                ' AddItem splits on tabs. The leading tab leaves column 0 empty, so OrderID lands
                ' in column 1, which the print, view and edit handlers read.
                strData &= vbTab & String.Format("{0}", drv("OrderID").ToString.Trim)
                ' Runs a separate supplier lookup for every result row to show the name instead of
                ' the ID.
                strData &= vbTab & String.Format("{0}", MyBllProvide.GetModel(drv("ProvideID").ToString.Trim).ProvideName.Trim)
                strData &= vbTab & String.Format("{0}", drv("PayMoneyMan").ToString.Trim)
                strData &= vbTab & String.Format("{0}", drv("ReceiptMoneyMan").ToString.Trim)
                strData &= vbTab & String.Format("{0}", Format(drv("MoneyDate"), "yyyy-MM-dd"))
                strData &= vbTab & String.Format("{0}", Format(drv("Money"), "0.00"))

                strData &= vbTab & String.Format("{0}", drv("PayType").ToString.Trim)
                strData &= vbTab & String.Format("{0}", drv("PayTicketID").ToString.Trim)
                strData &= vbTab & String.Format("{0}", drv("Remark").ToString.Trim)

                FlexGrid.AddItem(strData)
                ' Money is summed as each row is added, e.g. 100.00 and 25.50 give 125.50 in the
                ' totals row.
                tMoney += drv("Money")
            Next


            strData = ""
            ' Columns 1–5 get identical text so that merging below joins them into one cell.
            strData &= vbTab & String.Format("{0}", "合计")
            strData &= vbTab & String.Format("{0}", "合计")
            strData &= vbTab & String.Format("{0}", "合计")
            strData &= vbTab & String.Format("{0}", "合计")
            strData &= vbTab & String.Format("{0}", "合计")

            strData &= vbTab & String.Format("{0}", Format(tMoney, "0.00"))

            strData &= vbTab & String.Format("{0}", "")
            strData &= vbTab & String.Format("{0}", "")
            strData &= vbTab & String.Format("{0}", "")
            FlexGrid.AddItem(strData)

            FlexGrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
            ' With RestrictCols, only rows with AllowMerging set merge equal neighbouring cells,
            ' so only this last (totals) row is merged.
            FlexGrid.Rows(FlexGrid.Rows.Count - 1).AllowMerging = True
            FlexGrid.Refresh()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "未知错误")
        End Try
        ' The totals row counts as well, so after an empty search row 1 is the totals row.
        If FlexGrid.Rows.Count > 1 Then
            FlexGrid.Row = 1
        End If
    End Sub

    Private Function BuildSQLWhere() As String
        ' Each optional condition below is appended to this base filter.
        Dim strWhere As String = "OrderType=1 and [Money] <> 0"

        If ChkID.Checked Then
            ' Doubling single quotes keeps the typed text inside the SQL literal.
            strWhere &= " And OrderID='" & TxtID.Text.Trim.Replace("'", "''") & "'"
        End If
        ' A checked supplier filter is ignored while no supplier is chosen.
        If ChkProvide.Checked AndAlso CboProvide.EditValue IsNot Nothing Then
            strWhere &= " And ProvideID='" & CboProvide.EditValue.ToString.Trim.Replace("'", "''") & "'"
        End If
        If ChkEventMan.Checked Then
            strWhere &= " And PayMoneyMan='" & TxtEventMan.Text.Trim.Replace("'", "''") & "'"
        End If

        If ChkDate.Checked Then
            ' Both bounds are inclusive and formatted as date-only strings.
            strWhere &= "And MoneyDate >='" & Format(DateSmall.Value, "yyyy-MM-dd") & "' And MoneyDate <='" & Format(DateLarge.Value, "yyyy-MM-dd") & "'"
        End If

        If ChkPayType.Checked Then
            strWhere &= " And PayType='" & CboPayType.Text.Trim.Replace("'", "''") & "'"
        End If

        Return strWhere
    End Function

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub BtnPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintList.Click
        FlexGrid.PrintGrid("采购付款单列表", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth)
    End Sub

    Private Sub BtnPrintCurOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintCurOrder.Click
        ' Row > 0 skips the header row. The Exists lookup on column 1 rejects rows that hold no
        ' known order ID.
        If FlexGrid.Row > 0 AndAlso FlexGrid(FlexGrid.Row, 1) IsNot Nothing AndAlso MyBllProvideMoney.Exists(FlexGrid(FlexGrid.Row, 1).ToString.Trim) Then

            Dim rptObj As New RptMoneyInOut
            rptObj.OrderID = FlexGrid(FlexGrid.Row, 1).ToString.Trim
            rptObj.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareInPay
            rptObj.ShowPreview()
        End If
    End Sub

    Private Sub FlexGrid_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGrid.MouseClick
        ' Only a right click with at least one data row gives 1. Combined with MouseRow > 0 (not
        ' the header) through the integer And, the menu opens only on a body row.
        Dim MousedRow As Integer = If(e.Button = Windows.Forms.MouseButtons.Right AndAlso FlexGrid.Rows.Count > 1, 1, 0)
        If MousedRow And If(FlexGrid.MouseRow > 0, 1, 0) Then
            ' Moving the current row to the clicked row is what the menu handlers rely on when
            ' they read FlexGrid.Row.
            FlexGrid.Row = FlexGrid.MouseRow
            ContextMenuOrder.Show(FlexGrid, e.X, e.Y)
        End If
    End Sub

    Private Sub 修改单据EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改单据EToolStripMenuItem.Click
        Dim myOrderID As String = FlexGrid(FlexGrid.Row, 1).ToString.Trim

        If MyBllProvideMoney.Exists(myOrderID) Then
            Dim parentOrderID As String = MyBllProvideMoney.GetModel(myOrderID).ParentOrderID
            ' An empty ParentOrderID opens the payment itself in a modal dialog. Otherwise the
            ' parent order it belongs to opens non-modally as an MDI child of FrmMain.
            If parentOrderID = "" Then
                Dim dlg As New FrmWareInPay
                dlg.isAdding = False
                dlg.isEditing = True
                dlg.isEditingID = myOrderID
                dlg.ShowDialog()
            Else
                Dim dlg As New FrmWareIn
                dlg.isAdding = False
                dlg.isEditing = True
                dlg.isEditingID = parentOrderID
                dlg.MdiParent = FrmMain
                dlg.Show()
            End If
        End If
    End Sub

    Private Sub 查看单据LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看单据LToolStripMenuItem.Click
        ' Shows the same report preview as printing the current order.
        Dim orderID As String = FlexGrid(FlexGrid.Row, 1).ToString.Trim
        If MyBllProvideMoney.Exists(orderID) Then
            Dim rptObj As New RptMoneyInOut
            rptObj.OrderID = orderID
            rptObj.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareInPay
            rptObj.ShowPreview()
        End If
    End Sub
End Class
