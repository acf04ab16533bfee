' Shows who is owed money, one row per supplier, and also per customer when the
' BlnAccountConfusion resource is "True", with a grand total row beneath. It also shows a second
' grid with the money records behind the selected row. ShouldPayRefresh fills FlexGrid, selects
' row 1 and calls RefreshDetail. RefreshDetail reads that row's ID, name, kind and amount cells
' (columns 1, 2, 3 and 9) and fills FlexGridHistory. The radio buttons, date pickers and selection
' changes only re-run RefreshDetail, while the refresh button and form load re-run both. Both
' grids end in a merged total row, which RefreshDetail and the history printout treat as the last
' row.
Imports MELSALIN.Common.StringPlus
Imports C1.Win.C1FlexGrid
Imports System.IO


Public Class FrmShouldPay
    ''' <summary>
    ''' These business-layer objects are created once per form and reused by every refresh. Provide
    ''' and Customer feed the summary list, and the two Money objects feed the detail records.
    ''' </summary>
    Dim MyBllProvide As New MELSALIN.BLL.Provide()
    Dim MyBllProvideMoney As New MELSALIN.BLL.ProvideMoney()
    Dim MyBllCustomer As New MELSALIN.BLL.Customer()
    Dim MyBllCustomerMoney As New MELSALIN.BLL.CustomerMoney()

    ''' <summary>
    ''' The caption of the name column follows the flag so that it matches what ShouldPayRefresh
    ''' will load, and the list is then filled once when the form opens.
    ''' </summary>
    Private Sub FrmShouldPay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Resources.BlnAccountConfusion = "True" Then
            FlexGrid.Cols(2).Caption = "供应商或客户"
        Else
            FlexGrid.Cols(2).Caption = "供应商"
        End If
        ShouldPayRefresh()
    End Sub
    Private Sub BtnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        ShouldPayRefresh()
    End Sub
    ''' <summary>
    ''' Keeping one row leaves only the fixed header before the list is rebuilt. Each data row is a
    ''' tab-separated string whose leading tab leaves fixed column 0 empty. The fields therefore
    ''' land in columns 1 to 10: ID, name, kind, contact, phone, fax, mobile, address, amount,
    ''' remark.
    ''' </summary>
    Private Sub ShouldPayRefresh()
        FlexGrid.Rows.Count = 1
        Dim DataHistory As System.Data.DataRowView  '用于逐条遍历数据
        Dim Str As String                         '存储列表
        Dim ShouldSum As Decimal = 0

        ' In this mode one party can appear as both a supplier and a customer under the same name.
        ' Its balance is netted as the supplier's ShouldPay minus the same-named customer's
        ' ShouldReceipt, with IsNull turning a missing match into 0.
        If My.Resources.BlnAccountConfusion = "True" Then
            ' Keeps suppliers whose net balance is above zero. For example, ShouldPay 500 against
            ' a same-named customer's ShouldReceipt of 200 gives 300, so that supplier is listed.
            Dim strP As String = "ShouldPay - IsNull((Select ShouldReceipt From Customer Where CustomerName = ProvideName),0) > 0"
            ' Keeps customers whose ShouldReceipt minus the same-named supplier's ShouldPay is
            ' below zero, and drops names that already qualify through strP. For a name present in
            ' both tables the two tests are equivalent, so the Not In clause stops the same party
            ' from being listed twice.
            Dim strC As String = "ShouldReceipt - IsNull((Select ShouldPay From Provide Where ProvideName = CustomerName),0) < 0 And CustomerName Not In(Select ProvideName From Provide Where ShouldPay -IsNull((Select ShouldReceipt From Customer Where CustomerName = ProvideName),0) > 0)"
            Dim dvProvide As DataView = MyBllProvide.GetList(strP).Tables(0).DefaultView
            Dim dvCustomer As DataView = MyBllCustomer.GetList(strC).Tables(0).DefaultView

            Dim dblMoney As Decimal
            ' Both views are sorted by name, so the list shows all suppliers alphabetically, then
            ' all customers alphabetically.
            dvProvide.Sort = "ProvideName"
            dvCustomer.Sort = "CustomerName"

            For Each DataHistory In dvProvide
                ' The amount shown comes from GetShouldPay for the supplier's name, not from the
                ' row's own column. A supplier that passed strP is still left out unless this
                ' figure is above zero.
                dblMoney = MyBllProvide.GetShouldPay(DataHistory("ProvideName").ToString.Trim)
                If dblMoney > 0 Then
                    Str = ""
                    Str = Str & Chr(9) & String.Format("{0}", DataHistory("ProvideID").ToString.Trim)
                    Str = Str & Chr(9) & String.Format("{0}", DataHistory("ProvideName").ToString.Trim)
                    Str = Str & Chr(9) & String.Format("{0}", "供应商")
                    Str = Str & Chr(9) & String.Format("{0}", DataHistory("LinkMan").ToString.Trim)
                    Str = Str & Chr(9) & String.Format("{0}", DataHistory("Phone").ToString.Trim)
                    Str = Str & Chr(9) & String.Format("{0}", DataHistory("Fax").ToString.Trim)
                    Str = Str & Chr(9) & String.Format("{0}", DataHistory("Mobile").ToString.Trim)
                    Str = Str & Chr(9) & String.Format("{0}", DataHistory("Address").ToString.Trim)
                    ' Two-decimal text is written here because RefreshDetail later reads column 9
                    ' back with Val to know where the partial history stops.
                    Str = Str & Chr(9) & String.Format("{0}", Format(dblMoney, "0.00"))
                    Str = Str & Chr(9) & String.Format("{0}", DataHistory("Remark").ToString.Trim)
                    FlexGrid.AddItem(Str)
                    ShouldSum += dblMoney
                End If
            Next
            ' Customers are shown with ShouldReceipt negated, and the total is reduced by that
            ' ShouldReceipt. For example, a ShouldReceipt of -150 displays as 150.00 and adds 150
            ' to the total.
            For Each DataHistory In dvCustomer
                Str = ""
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("CustomerID").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("CustomerName").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", "客户")
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("LinkMan").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("Phone").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("Fax").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("Mobile").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("Address").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", Format(-DataHistory("ShouldReceipt"), "0.00"))
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("Remark").ToString.Trim)
                FlexGrid.AddItem(Str)
                ShouldSum -= DataHistory("ShouldReceipt")
            Next
        ElseIf My.Resources.BlnAccountConfusion = "False" Then
            ' Reached only when the flag is exactly "False"; any other value skips both branches
            ' and leaves just the total row. Every supplier with a nonzero ShouldPay is listed,
            ' and a negative balance lowers the total.
            Dim strP As String = "ShouldPay <> 0"
            Dim dvProvide As DataView = MyBllProvide.GetList(strP).Tables(0).DefaultView
            Dim dblMoney As Decimal
            dvProvide.Sort = "ProvideName"

            For Each DataHistory In dvProvide
                ' The stored ShouldPay value is used directly, so no netting against customers
                ' happens in this mode.
                dblMoney = Decimal.Parse(DataHistory("ShouldPay").ToString())
                Str = ""
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("ProvideID").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("ProvideName").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", "供应商")
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("LinkMan").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("Phone").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("Fax").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("Mobile").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("Address").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", Format(dblMoney, "0.00"))
                Str = Str & Chr(9) & String.Format("{0}", DataHistory("Remark").ToString.Trim)
                FlexGrid.AddItem(Str)
                ShouldSum += dblMoney
            Next
        End If

        ' Columns 1 to 8 all get the same total label, so they can merge into one wide cell. The
        ' sum goes in column 9, the same column as each row's amount.
        Str = Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & Format(ShouldSum, "0.00") & Chr(9)
        FlexGrid.AddItem(Str)

        ' Merging is switched on for the grid, but only the last row, the total row, is flagged
        ' for it. Data rows with equal neighbouring cells therefore stay separate.
        FlexGrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
        FlexGrid.Rows(FlexGrid.Rows.Count - 1).AllowMerging = True
        FlexGrid.Refresh()
        ' The total row makes the count at least 2, so this branch always runs. With no data rows,
        ' row 1 is the total row itself, and RefreshDetail clears the history and exits on it.
        If FlexGrid.Rows.Count > 1 Then
            FlexGrid.Row = 1            '把光标位置移到第一行
            RefreshDetail() '显示第一行对应的实际付款单
        End If
    End Sub
    ''' <summary>
    ''' Every change of selection in the summary grid rebuilds the detail grid for the new row.
    ''' </summary>
    Private Sub FlexGrid_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlexGrid.SelChange
        RefreshDetail()
    End Sub
    ''' <summary>
    ''' On Error Resume Next means a failing statement, such as a cast or lookup on an unexpected
    ''' value, is skipped and execution carries on with the next one. The totals row is still
    ''' appended at the end.
    ''' </summary>
    Private Sub RefreshDetail()
        On Error Resume Next
        Dim DataDetail As System.Data.DataRowView  '用于逐条遍历数据
        Dim Str As String                         '存储列表
        Dim ShouldSum As Decimal = 0
        Dim PayMoneySum As Decimal = 0

        ' The history grid is cleared before any early exit, so the detail grid is never left
        ' showing another party's records.
        FlexGridHistory.Rows.Count = 1      '重新刷新列表时先把列表清空
        ' Row 0 is the header, an empty ID cell means there is no data, and the last row is the
        ' total row. In none of these cases are there records to show.
        If FlexGrid.Row <= 0 Then Exit Sub
        If FlexGrid(FlexGrid.Row, 1) Is Nothing Then
            Exit Sub
        ElseIf FlexGrid.Row = FlexGrid.Rows.Count - 1 Then
            Exit Sub
        End If
        
        ' The bounds are inclusive date literals in yyyy-MM-dd form. They are applied as a
        ' DataView RowFilter only when RadioDate is checked, so they narrow records already loaded
        ' rather than the query itself.
        Dim strDate As String = "MoneyDate >= '" & Format(DateSmall.Value.Date, "yyyy-MM-dd") & "' And MoneyDate <= '" & Format(DateLarge.Value.Date, "yyyy-MM-dd") & "'"
        Dim ProvideCustomerID As String = FlexGrid(FlexGrid.Row, 1).ToString.Trim
        If ProvideCustomerID Is Nothing OrElse ProvideCustomerID = "" Then Exit Sub

        If My.Resources.BlnAccountConfusion = "True" Then
            ' The name and kind are read back from the text that ShouldPayRefresh wrote into
            ' columns 2 and 3. The kind is either the supplier label or the customer label.
            Dim ProvideName As String = FlexGrid(FlexGrid.Row, 2).ToString.Trim
            Dim State As String = FlexGrid(FlexGrid.Row, 3).ToString.Trim
            Select Case State
                Case "供应商"
                    Dim dvP, dvC As DataView
                    ' Single quotes in the ID are doubled before it is put into the filter
                    ' literal. Records with zero Money are excluded.
                    dvP = MyBllProvideMoney.GetList("ProvideID='" & ProvideCustomerID.Replace("'", "''") & "' and [Money] <> 0").Tables(0).DefaultView
                    If RadioDate.Checked Then
                        dvP.RowFilter = strDate
                    End If
                    ' In partial mode records are read newest ID first, and each one is inserted
                    ' at row 1, so the grid ends up oldest first. The loop stops once the running
                    ' balance equals the summary amount.
                    If RadioPart.Checked Then
                        dvP.Sort = "ID DESC"
                    End If
                    For Each DataDetail In dvP
                        Str = ""
                        Str = Str & Chr(9) & String.Format("{0}", DataDetail("OrderID").ToString.Trim)
                        ' OrderType picks the label and the person column. Cases 0 and 2 are
                        ' amounts due and have no person; case 1 takes PayMoneyMan and case 3
                        ' takes ReceiptMoneyMan. Any other value appends neither cell.
                        Select Case DataDetail("OrderType")
                            Case 0
                                Str = Str & Chr(9) & String.Format("{0}", "采购收货应付款")
                                Str = Str & Chr(9) & String.Format("{0}", "")
                            Case 1
                                Str = Str & Chr(9) & String.Format("{0}", "采购收货实付款")
                                Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayMoneyMan").ToString.Trim)
                            Case 2
                                Str = Str & Chr(9) & String.Format("{0}", "采购退货应退款")
                                Str = Str & Chr(9) & String.Format("{0}", "")
                            Case 3
                                Str = Str & Chr(9) & String.Format("{0}", "采购退货实退款")
                                Str = Str & Chr(9) & String.Format("{0}", DataDetail("ReceiptMoneyMan").ToString.Trim)
                        End Select
                        Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("MoneyDate"), "yyyy-MM-dd"))
                        Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayType").ToString.Trim)
                        Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayTicketID").ToString.Trim)

                        ' Column 7 holds amounts due and column 8 amounts actually paid. Return
                        ' records (types 2 and 3) are shown negated and subtracted from their
                        ' running sum, so ShouldSum minus PayMoneySum is the supplier's
                        ' outstanding balance.
                        Select Case DataDetail("OrderType")
                            Case 0
                                Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("Money"), "0.00"))
                                Str = Str & Chr(9) & String.Format("{0}", "")
                                ShouldSum += DataDetail("Money")
                            Case 1
                                Str = Str & Chr(9) & String.Format("{0}", "")
                                Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("Money"), "0.00"))
                                PayMoneySum += DataDetail("Money")
                            Case 2
                                Str = Str & Chr(9) & String.Format("{0}", Format(-DataDetail("Money"), "0.00"))
                                Str = Str & Chr(9) & String.Format("{0}", "")
                                ShouldSum -= DataDetail("Money")
                            Case 3
                                Str = Str & Chr(9) & String.Format("{0}", "")
                                Str = Str & Chr(9) & String.Format("{0}", Format(-DataDetail("Money"), "0.00"))
                                PayMoneySum -= DataDetail("Money")
                        End Select

                        Str = Str & Chr(9) & String.Format("{0}", DataDetail("Remark").ToString.Trim)

                        If RadioPart.Checked Then
                            FlexGridHistory.AddItem(Str, 1)
                            ' Worked example with a summary amount of 300.00, which Val reads as
                            ' 300, and records read newest first. A payment of 200 gives a balance
                            ' of -200, and a payable of 500 then gives 300, so the loop stops.
                            ' Only those two rows are shown, payable above payment.
                            If CDbl(ShouldSum - PayMoneySum) = Val(FlexGrid(FlexGrid.Row, 9).ToString.Trim) Then
                                Exit For
                            End If
                        Else
                            FlexGridHistory.AddItem(Str)
                        End If
                    Next
                    '从客户中取供应商也欠谁的钱
                    ProvideCustomerID = MyBllCustomer.GetCustomerID("" & ProvideName & "")
                    ' ProvideCustomerID is reused to hold the customer ID found for the supplier's
                    ' name. An empty result means no such customer exists, so only the supplier
                    ' records are shown.
                    If ProvideCustomerID = "" Then
                        '此供应商在客户表中不存在
                    Else
                        ' The running sums carry over from the supplier loop. In partial mode the
                        ' stop test therefore compares the combined supplier-and-customer balance
                        ' with the netted summary amount.
                        dvC = MyBllCustomerMoney.GetList("CustomerID='" & ProvideCustomerID.Replace("'", "''") & "' and [Money] <> 0").Tables(0).DefaultView

                        If RadioDate.Checked Then
                            dvC.RowFilter = strDate
                        End If
                        If RadioPart.Checked Then
                            dvC.Sort = "ID DESC"
                        End If
                        For Each DataDetail In dvC
                            Str = ""
                            Str = Str & Chr(9) & String.Format("{0}", DataDetail("OrderID").ToString.Trim)
                            Select Case DataDetail("OrderType")
                                Case 0
                                    Str = Str & Chr(9) & String.Format("{0}", "销售商品应付款")
                                    Str = Str & Chr(9) & String.Format("{0}", "")
                                Case 1
                                    Str = Str & Chr(9) & String.Format("{0}", "销售商品实付款")
                                    Str = Str & Chr(9) & String.Format("{0}", DataDetail("ReceiptMoneyMan").ToString.Trim)
                                Case 2
                                    Str = Str & Chr(9) & String.Format("{0}", "销售退货应退款")
                                    Str = Str & Chr(9) & String.Format("{0}", "")
                                Case 3
                                    Str = Str & Chr(9) & String.Format("{0}", "销售退货实退款")
                                    Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayMoneyMan").ToString.Trim)
                            End Select

                            Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("MoneyDate"), "yyyy-MM-dd"))
                            Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayType").ToString.Trim)
                            Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayTicketID").ToString.Trim)

                            ' Signs are the reverse of the supplier side, because a sale to this
                            ' party lowers what is owed to it. Sales due (type 0) and receipts
                            ' (type 1) are subtracted, while returns are added. For example,
                            ' supplier payable 500 and a sale of 200 leave ShouldSum at 300.
                            Select Case DataDetail("OrderType")
                                Case 0
                                    Str = Str & Chr(9) & String.Format("{0}", Format(-DataDetail("Money"), "0.00"))
                                    Str = Str & Chr(9) & String.Format("{0}", "")
                                    ShouldSum -= DataDetail("Money")
                                Case 1
                                    Str = Str & Chr(9) & String.Format("{0}", "")
                                    Str = Str & Chr(9) & String.Format("{0}", Format(-DataDetail("Money"), "0.00"))
                                    PayMoneySum -= DataDetail("Money")
                                Case 2
                                    Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("Money"), "0.00"))
                                    Str = Str & Chr(9) & String.Format("{0}", "")
                                    ShouldSum += DataDetail("Money")
                                Case 3
                                    Str = Str & Chr(9) & String.Format("{0}", "")
                                    Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("Money"), "0.00"))
                                    PayMoneySum += DataDetail("Money")
                            End Select

                            Str = Str & Chr(9) & String.Format("{0}", DataDetail("Remark").ToString.Trim)

                            If RadioPart.Checked Then
                                FlexGridHistory.AddItem(Str, 1)
                                If CDbl(ShouldSum - PayMoneySum) = Val(FlexGrid(FlexGrid.Row, 9).ToString.Trim) Then
                                    Exit For
                                End If
                            Else
                                FlexGridHistory.AddItem(Str)
                            End If
                            ' Merging is cleared on the history grid's last row after each add.
                            FlexGridHistory.Rows(FlexGridHistory.Rows.Count - 1).AllowMerging = False
                        Next
                    End If
                ' A row listed as a customer has only customer money records. They use the same
                ' reversed signs, so its balance comes out as an amount owed to the party and can
                ' match the positive figure in column 9.
                Case "客户"
                    Dim dvC As DataView = MyBllCustomerMoney.GetList("CustomerID='" & ProvideCustomerID.Replace("'", "''") & "' and [Money] <> 0").Tables(0).DefaultView

                    If RadioDate.Checked Then
                        dvC.RowFilter = strDate
                    End If
                    If RadioPart.Checked Then
                        dvC.Sort = "ID DESC"
                    End If
                    For Each DataDetail In dvC
                        Str = ""
                        Str = Str & Chr(9) & String.Format("{0}", DataDetail("OrderID").ToString.Trim)
                        Select Case DataDetail("OrderType")
                            Case 0
                                Str = Str & Chr(9) & String.Format("{0}", "销售商品应付款")
                                Str = Str & Chr(9) & String.Format("{0}", "")
                            Case 1
                                Str = Str & Chr(9) & String.Format("{0}", "销售商品实付款")
                                Str = Str & Chr(9) & String.Format("{0}", DataDetail("ReceiptMoneyMan").ToString.Trim)
                            Case 2
                                Str = Str & Chr(9) & String.Format("{0}", "销售退货应退款")
                                Str = Str & Chr(9) & String.Format("{0}", "")
                            Case 3
                                Str = Str & Chr(9) & String.Format("{0}", "销售退货实退款")
                                Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayMoneyMan").ToString.Trim)
                        End Select

                        Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("MoneyDate"), "yyyy-MM-dd"))
                        Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayType").ToString.Trim)
                        Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayTicketID").ToString.Trim)

                        Select Case DataDetail("OrderType")
                            Case 0
                                Str = Str & Chr(9) & String.Format("{0}", Format(-DataDetail("Money"), "0.00"))
                                Str = Str & Chr(9) & String.Format("{0}", "")
                                ShouldSum -= DataDetail("Money")
                            Case 1
                                Str = Str & Chr(9) & String.Format("{0}", "")
                                Str = Str & Chr(9) & String.Format("{0}", Format(-DataDetail("Money"), "0.00"))
                                PayMoneySum -= DataDetail("Money")
                            Case 2
                                Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("Money"), "0.00"))
                                Str = Str & Chr(9) & String.Format("{0}", "")
                                ShouldSum += DataDetail("Money")
                            Case 3
                                Str = Str & Chr(9) & String.Format("{0}", "")
                                Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("Money"), "0.00"))
                                PayMoneySum += DataDetail("Money")
                        End Select

                        Str = Str & Chr(9) & String.Format("{0}", DataDetail("Remark").ToString.Trim)

                        If RadioPart.Checked Then
                            FlexGridHistory.AddItem(Str, 1)
                            If CDbl(ShouldSum - PayMoneySum) = Val(FlexGrid(FlexGrid.Row, 9).ToString.Trim) Then
                                Exit For
                            End If
                        Else
                            FlexGridHistory.AddItem(Str)
                        End If
                        FlexGridHistory.Rows(FlexGridHistory.Rows.Count - 1).AllowMerging = False
                    Next
            End Select

        ElseIf My.Resources.BlnAccountConfusion = "False" Then
            ' With the flag "False" only supplier money records are loaded. The date, partial-mode
            ' and sign rules are the same as in the supplier case, without the customer pass.
            Dim dvP As DataView = MyBllProvideMoney.GetList("ProvideID='" & ProvideCustomerID.Replace("'", "''") & "' and [Money] <> 0").Tables(0).DefaultView
            If RadioDate.Checked Then
                dvP.RowFilter = strDate
            End If
            If RadioPart.Checked Then
                dvP.Sort = "ID DESC"
            End If
            For Each DataDetail In dvP
                Str = ""
                Str = Str & Chr(9) & String.Format("{0}", DataDetail("OrderID").ToString.Trim)
                Select Case DataDetail("OrderType")
                    Case 0
                        Str = Str & Chr(9) & String.Format("{0}", "采购收货应付款")
                        Str = Str & Chr(9) & String.Format("{0}", "")
                    Case 1
                        Str = Str & Chr(9) & String.Format("{0}", "采购收货实付款")
                        Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayMoneyMan").ToString.Trim)
                    Case 2
                        Str = Str & Chr(9) & String.Format("{0}", "采购退货应退款")
                        Str = Str & Chr(9) & String.Format("{0}", "")
                    Case 3
                        Str = Str & Chr(9) & String.Format("{0}", "采购退货实退款")
                        Str = Str & Chr(9) & String.Format("{0}", DataDetail("ReceiptMoneyMan").ToString.Trim)
                End Select
                Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("MoneyDate"), "yyyy-MM-dd"))
                Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayType").ToString.Trim)
                Str = Str & Chr(9) & String.Format("{0}", DataDetail("PayTicketID").ToString.Trim)

                Select Case DataDetail("OrderType")
                    Case 0
                        Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("Money"), "0.00"))
                        Str = Str & Chr(9) & String.Format("{0}", "")
                        ShouldSum += DataDetail("Money")
                    Case 1
                        Str = Str & Chr(9) & String.Format("{0}", "")
                        Str = Str & Chr(9) & String.Format("{0}", Format(DataDetail("Money"), "0.00"))
                        PayMoneySum += DataDetail("Money")
                    Case 2
                        Str = Str & Chr(9) & String.Format("{0}", Format(-DataDetail("Money"), "0.00"))
                        Str = Str & Chr(9) & String.Format("{0}", "")
                        ShouldSum -= DataDetail("Money")
                    Case 3
                        Str = Str & Chr(9) & String.Format("{0}", "")
                        Str = Str & Chr(9) & String.Format("{0}", Format(-DataDetail("Money"), "0.00"))
                        PayMoneySum -= DataDetail("Money")
                End Select

                Str = Str & Chr(9) & String.Format("{0}", DataDetail("Remark").ToString.Trim)

                If RadioPart.Checked Then
                    FlexGridHistory.AddItem(Str, 1)
                    If CDbl(ShouldSum - PayMoneySum) = Val(FlexGrid(FlexGrid.Row, 9).ToString.Trim) Then
                        Exit For
                    End If
                Else
                    FlexGridHistory.AddItem(Str)
                End If
            Next
        End If

        ' The history total row has six labels in columns 1 to 6, the amount due in column 7 and
        ' the amount paid in column 8. ToolPrintHistory reads columns 7 and 8 from this last row.
        Str = "" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9)
        Str = Str & Format(ShouldSum, "0.00") & Chr(9)
        Str = Str & Format(PayMoneySum, "0.00") & Chr(9)
        FlexGridHistory.AddItem(Str)
        FlexGridHistory.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
        FlexGridHistory.Rows(FlexGridHistory.Rows.Count - 1).AllowMerging = True
        FlexGridHistory.Refresh()
    End Sub
    ''' <summary>
    ''' Changing between all and partial history rebuilds the detail. The date radio is handled
    ''' through its CheckedChanged event instead.
    ''' </summary>
    Private Sub RadioAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioAll.Click
        RefreshDetail()
    End Sub
    Private Sub RadioPart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioPart.Click
        RefreshDetail()
    End Sub

    Private Sub BtnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves the summary grid, headers included, to the file chosen in the dialog, on a sheet named
    ''' for the payable list. A blank path does nothing.
    ''' </summary>
    Private Sub ToolImportObject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolImportObject.Click
        If SaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim Path As String = SaveFileDialog.FileName.Trim
            If Path = "" Then Exit Sub
            FlexGrid.SaveExcel(Path, "应付列表", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
        End If
    End Sub
    ''' <summary>
    ''' Saves the detail grid the same way, on a sheet named for the payable and paid details.
    ''' </summary>
    Private Sub ToolImportHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolImportHistory.Click
        If SaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim Path As String = SaveFileDialog.FileName.Trim
            If Path = "" Then Exit Sub
            FlexGridHistory.SaveExcel(Path, "应付实付明细", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
        End If
    End Sub

    ''' <summary>
    ''' The header and footer use spaces for positioning. The grid's print routine fills {0} and {1}
    ''' with the page number and page count. The dialog lets the user pick a printer, and the output
    ''' is fitted to the page width.
    ''' </summary>
    Private Sub ToolPrintObject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolPrintObject.Click
        Me.FlexGrid.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10, System.Drawing.FontStyle.Regular)
        Me.FlexGrid.PrintParameters.Header = Space(60) & "应付报表" & vbNewLine & vbNewLine & Space(100) & "统计日期：" & Date.Today.ToString("yyyy-MM-dd")
        Me.FlexGrid.PrintParameters.Footer = Space(46) & "第{0}页共{1}页"
        Me.FlexGrid.PrintGrid("应付报表", PrintGridFlags.FitToPageWidth Or PrintGridFlags.ShowPrintDialog)
    End Sub
    ''' <summary>
    ''' Builds the report from the detail grid's text. The two sums come from columns 7 and 8 of its
    ''' last row, the total row.
    ''' </summary>
    Private Sub ToolPrintHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolPrintHistory.Click
        Dim rpt As New RptReceiptPayDetail

        With rpt
            .lblTitle.Text = "应付实付单"
            .Lbltitle1.Text = "应付金额"
            .Lbltitle2.Text = "实付金额"
            .lblSum1.Text = FlexGridHistory.Rows(FlexGridHistory.Rows.Count - 1).Item(7).ToString
            .lblSum2.Text = FlexGridHistory.Rows(FlexGridHistory.Rows.Count - 1).Item(8).ToString

            Dim row As DataRow

            ' Runs from row 1 to the row before the total, so the header and total rows are not
            ' copied. The loop does nothing when there are no detail rows.
            For j As Integer = 1 To FlexGridHistory.Rows.Count - 2
                row = .DataSet1.Tables(0).NewRow
                row(0) = [Cstr](FlexGridHistory.Rows(j).Item(1))  '单据号
                row(1) = [Cstr](FlexGridHistory.Rows(j).Item(2))  '类别
                row(2) = [Cstr](FlexGridHistory.Rows(j).Item(3))  '收\付款人
                row(3) = [Cstr](FlexGridHistory.Rows(j).Item(4))  '创建日期
                row(4) = [Cstr](FlexGridHistory.Rows(j).Item(5))  '支付方式
                row(5) = [Cstr](FlexGridHistory.Rows(j).Item(6))  '流水号
                row(6) = [Cstr](FlexGridHistory.Rows(j).Item(7))  '应付金额
                row(7) = [Cstr](FlexGridHistory.Rows(j).Item(8))  '实付金额
                row(8) = [Cstr](FlexGridHistory.Rows(j).Item(9))  '说明

                .DataSet1.Tables(0).Rows.Add(row)
            Next
            .ShowPreview()
        End With
    End Sub


    ''' <summary>
    ''' The date pickers can be used only while date filtering is on. Leaving date mode does not
    ''' refresh here, because the click handler of the newly chosen radio does that.
    ''' </summary>
    Private Sub RadioDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioDate.CheckedChanged
        If RadioDate.Checked Then
            DateLarge.Enabled = True : DateSmall.Enabled = True
            RefreshDetail()
        Else
            DateLarge.Enabled = False : DateSmall.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' A single handler serves both pickers, and changing either bound reloads the detail only
    ''' while date filtering is active.
    ''' </summary>
    Private Sub DateLarge_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateLarge.ValueChanged, DateSmall.ValueChanged
        If RadioDate.Checked Then
            RefreshDetail()
        End If
    End Sub
    
End Class
