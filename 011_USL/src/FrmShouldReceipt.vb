' Lists every party with an outstanding receivable in one grid and, for the selected party, that
' party's money entries in a second grid. Load and the Refresh button call ShouldReceiptRefresh,
' which fills FlexGrid and a total row, selects row 1 and calls RefreshDetail. Selection changes,
' the radio buttons and the date pickers call RefreshDetail again. The resource flag
' BlnAccountConfusion picks the mode: "True" nets each customer against the supplier of the same
' name and can list both kinds of party, while "False" lists customers only. RefreshDetail reads
' columns 1, 2, 3 and 9 of FlexGrid by position, so both methods must keep the same column layout.
Imports MELSALIN.BLL
Imports MELSALIN.Common
Imports C1.Win.C1FlexGrid.CellStyleEnum
Public Class FrmShouldReceipt

    ''' <summary>
    ''' Business-layer objects are created once with the form and reused by every refresh. The
    ''' Provide pair serves supplier balances and ledgers, and the Customer pair serves customer
    ''' balances and ledgers.
    ''' </summary>
    Dim MyBllProvide As New Provide
    Dim MyBllProvideMoney As New ProvideMoney

    Dim MyBllCustomer As New Customer
    Dim MyBllCustomerMoney As New CustomerMoney

    Private Sub FrmShouldPay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag is compared as text, so only the exact string "True" gives the combined
        ' caption. Any other value, including "False", shows the customer-only caption.
        If My.Resources.BlnAccountConfusion = "True" Then
            FlexGrid.Cols(2).Caption = "客户或供应商"
        Else
            FlexGrid.Cols(2).Caption = "客户"
        End If
        ShouldReceiptRefresh()
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        ShouldReceiptRefresh()
    End Sub

    Private Sub ShouldReceiptRefresh()
        ' Setting the count to 1 keeps only the header row, which drops the rows and total of the
        ' previous refresh before the grid is rebuilt.
        FlexGrid.Rows.Count = 1

        Dim dr As DataRowView
        Dim str As String
        Dim mTotalNumber As Decimal = 0
        ' A flag value that is neither "True" nor "False" matches no branch, so the grid ends up
        ' with only the total row, showing 0.00.
        If My.Resources.BlnAccountConfusion = "True" Then
            Dim str_sql As String
            ' The filter keeps customers whose ShouldReceipt, minus the ShouldPay of a supplier
            ' with the same name (0 if there is none), is positive. For example, receivable 500
            ' against payable 200 leaves 300 > 0, so the customer is selected.
            str_sql = "ShouldReceipt - IsNull((Select ShouldPay From Provide Where ProvideName = CustomerName),0) > 0"
            Dim dv As DataView = MyBllCustomer.GetList(str_sql).Tables(0).DefaultView

            Dim str_sql2 As String
            ' The filter keeps suppliers whose ShouldPay, minus the ShouldReceipt of a customer
            ' with the same name, is negative. It also drops any name already picked by the
            ' customer filter, so a netted party appears only once. With no matching customer, the
            ' test reduces to ShouldPay < 0.
            str_sql2 = "ShouldPay - IsNull((Select ShouldReceipt From Customer Where CustomerName = ProvideName),0) < 0 And ProvideName Not In(Select CustomerName From Customer Where ShouldReceipt-IsNull((Select ShouldPay From Provide Where ProvideName = CustomerName),0) > 0)"
            Dim dv2 As DataView = MyBllProvide.GetList(str_sql2).Tables(0).DefaultView
            dv2.Sort = "ProvideName"

            dv.Sort = "CustomerName"
            For Each dr In dv
                ' The displayed amount comes from GetShouldReceipt, not from the row's own column.
                ' The row is added only when that result is positive, so a customer that passed
                ' the SQL filter can still be left out.
                Dim mShouldReceipt As Decimal = MyBllCustomer.GetShouldReceipt(dr("CustomerName").ToString.Trim)
                If mShouldReceipt > 0 Then
                    str = ""
                    ' The leading tab leaves column 0 empty. Each later tab-separated field fills
                    ' the next column: 1 ID, 2 name, 3 type label, 4–8 contact fields, 9 balance
                    ' and 10 remark. RefreshDetail relies on this order.
                    str = str & Chr(9) & String.Format("{0}", dr("CustomerID").ToString.Trim)
                    str = str & Chr(9) & String.Format("{0}", dr("CustomerName").ToString.Trim)
                    str = str & Chr(9) & String.Format("{0}", "客户")
                    str = str & Chr(9) & String.Format("{0}", dr("LinkMan").ToString.Trim)
                    str = str & Chr(9) & String.Format("{0}", dr("Phone").ToString.Trim)
                    str = str & Chr(9) & String.Format("{0}", dr("Fax").ToString.Trim)
                    str = str & Chr(9) & String.Format("{0}", dr("Mobile").ToString.Trim)
                    str = str & Chr(9) & String.Format("{0}", dr("Address").ToString.Trim)
                    str = str & Chr(9) & String.Format("{0}", Format(mShouldReceipt, "0.00"))
                    str = str & Chr(9) & String.Format("{0}", dr("Remark").ToString.Trim)
                    FlexGrid.AddItem(str)

                    mTotalNumber = mTotalNumber + mShouldReceipt
                End If
            Next
            For Each dr In dv2
                str = ""
                str = str & Chr(9) & String.Format("{0}", dr("ProvideID").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", dr("ProvideName").ToString.Trim)
                ' The type label written into column 3 is what RefreshDetail later switches on to
                ' choose the customer or the supplier ledger.
                str = str & Chr(9) & String.Format("{0}", "供应商")
                str = str & Chr(9) & String.Format("{0}", dr("LinkMan").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", dr("Phone").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", dr("Fax").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", dr("Mobile").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", dr("Address").ToString.Trim)
                ' A negative payable is shown as a positive receivable. For example, ShouldPay of
                ' -80 displays 80.00, and the line below adds 80 to the total by subtracting -80.
                ' The raw ShouldPay is used here, not a netted figure.
                str = str & Chr(9) & String.Format("{0}", Format(-dr("ShouldPay"), "0.00"))
                str = str & Chr(9) & String.Format("{0}", dr("Remark").ToString.Trim)
                FlexGrid.AddItem(str)

                mTotalNumber = mTotalNumber - dr("ShouldPay")
            Next
        ElseIf My.Resources.BlnAccountConfusion = "False" Then
            Dim str_sql As String
            ' Without netting, any non-zero balance is listed, negative ones included, and the
            ' amount is parsed straight from the row's ShouldReceipt column.
            str_sql = "ShouldReceipt <> 0"
            Dim dv As DataView = MyBllCustomer.GetList(str_sql).Tables(0).DefaultView
            dv.Sort = "CustomerName"
            For Each dr In dv
                Dim mShouldReceipt As Decimal = Decimal.Parse(dr("ShouldReceipt").ToString)
                str = ""
                str = str & Chr(9) & String.Format("{0}", dr("CustomerID").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", dr("CustomerName").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", "客户")
                str = str & Chr(9) & String.Format("{0}", dr("LinkMan").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", dr("Phone").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", dr("Fax").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", dr("Mobile").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", dr("Address").ToString.Trim)
                str = str & Chr(9) & String.Format("{0}", Format(mShouldReceipt, "0.00"))
                str = str & Chr(9) & String.Format("{0}", dr("Remark").ToString.Trim)
                FlexGrid.AddItem(str)

                mTotalNumber = mTotalNumber + mShouldReceipt
            Next
        End If
        ' The leading tab and eight identical labels fill columns 1–8, and the total lands in
        ' column 9. Because the label cells hold the same text, merging can join them into one
        ' wide cell.
        str = Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9)
        str &= Format(mTotalNumber, "0.00") & Chr(9)
        FlexGrid.AddItem(str)

        ' RestrictCols merging only joins rows that allow it, and only the last row, the total
        ' row, is marked as allowed. Equal neighbouring values in data rows therefore stay
        ' separate.
        FlexGrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
        FlexGrid.Rows(FlexGrid.Rows.Count - 1).AllowMerging = True
        FlexGrid.Refresh()

        ' The total row was just added, so the count is at least 2 and this test always passes.
        ' With no data rows, row 1 is the total row, and RefreshDetail returns at its last-row
        ' check.
        If FlexGrid.Rows.Count > 1 Then
            FlexGrid.Row = 1
            RefreshDetail()
        End If
    End Sub

    Private Sub FlexGrid_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlexGrid.SelChange
        RefreshDetail()
    End Sub

    ''' <summary>
    ''' Rebuilds FlexGridHistory for the party selected in FlexGrid. It reads the ID, name, type
    ''' label and balance from columns 1, 2, 3 and 9. It returns early on the header row, on an
    ''' empty ID cell, on the total row and on a blank ID. RadioDate limits the entries to the
    ''' picked date range, RadioPart keeps only the newest entries that add up to the balance, and
    ''' with neither checked every non-zero entry is shown.
    ''' </summary>
    Private Sub RefreshDetail()
        Dim dr As DataRowView
        Dim str As String
        If FlexGrid.Row > 0 Then
            If FlexGrid.Item(FlexGrid.Row, 1) Is Nothing Then Exit Sub
            ' The last FlexGrid row is the total row, which has no ledger of its own.
            If FlexGrid.Row = FlexGrid.Rows.Count - 1 Then Exit Sub

            FlexGridHistory.Rows.Count = 1
            ' mTotalPay accumulates the amounts put in history column 7 (amount due) and
            ' mTotalReceipt those in column 8 (amount paid). They feed the history total row and
            ' the stop test used in partial mode.
            Dim mTotalReceipt, mTotalPay As Decimal
            mTotalReceipt = 0
            mTotalPay = 0

            Dim mCustomerProvideID As String
            Dim mCustomerProvideName, mOrderType, str_sql As String
            mCustomerProvideID = FlexGrid.Item(FlexGrid.Row, 1).ToString.Trim
            Select Case mCustomerProvideID
                Case ""
                    Exit Sub
                Case Else
                    ' The range is inclusive at both ends and compares MoneyDate with 'yyyy-MM-dd'
                    ' literals built from the picker dates. It is applied as a RowFilter only when
                    ' RadioDate is checked.
                    str_sql = "MoneyDate >= '" & Format(DateSmall.Value.Date, "yyyy-MM-dd") & "' And MoneyDate <= '" & Format(DateLarge.Value.Date, "yyyy-MM-dd") & "'"
                    If My.Resources.BlnAccountConfusion = "True" Then
                        mCustomerProvideName = FlexGrid.Item(FlexGrid.Row, 2).ToString.Trim
                        mOrderType = FlexGrid.Item(FlexGrid.Row, 3).ToString.Trim
                        ' In netted mode the label in column 3 decides which ledgers to read,
                        ' because column 1 holds a CustomerID for customer rows and a ProvideID
                        ' for supplier rows.
                        Select Case mOrderType
                            Case "客户"
                                ' Single quotes in the ID are doubled before it is placed in the
                                ' filter text, and entries with a zero amount are left out.
                                Dim mDvCustomerMoney As DataView = MyBllCustomerMoney.GetList("CustomerID='" & Replace(mCustomerProvideID, "'", "''") & "' and [Money] <> 0").Tables(0).DefaultView
                                If RadioDate.Checked Then
                                    mDvCustomerMoney.RowFilter = str_sql
                                End If
                                ' In partial mode the entries are read newest first by ID, and
                                ' each one is inserted at row 1. Reading IDs 5, 4, 3 therefore
                                ' leaves them displayed as 3, 4, 5, oldest at the top.
                                If RadioPart.Checked Then
                                    mDvCustomerMoney.Sort = "ID DESC"
                                End If
                                For Each dr In mDvCustomerMoney
                                    str = ""
                                    str = str & Chr(9) & String.Format("{0}", dr("OrderID").ToString.Trim)
                                    ' OrderType 0–3 chooses the entry's label and whose name fills
                                    ' the person column. Types 0 and 2 leave it blank, type 1 uses
                                    ' ReceiptMoneyMan and type 3 uses PayMoneyMan.
                                    Select Case dr("OrderType")
                                        Case 0
                                            str = str & Chr(9) & String.Format("{0}", "销售商品应付款")
                                            str = str & Chr(9) & String.Format("{0}", "")
                                        Case 1
                                            str = str & Chr(9) & String.Format("{0}", "销售商品实付款")
                                            str = str & Chr(9) & String.Format("{0}", dr("ReceiptMoneyMan").ToString.Trim)
                                        Case 2
                                            str = str & Chr(9) & String.Format("{0}", "销售退货应退款")
                                            str = str & Chr(9) & String.Format("{0}", "")
                                        Case 3
                                            str = str & Chr(9) & String.Format("{0}", "销售退货实退款")
                                            str = str & Chr(9) & String.Format("{0}", dr("PayMoneyMan").ToString.Trim)
                                    End Select
                                    str = str & Chr(9) & String.Format("{0}", Format(dr("MoneyDate"), "yyyy-MM-dd"))
                                    str = str & Chr(9) & String.Format("{0}", dr("PayType").ToString.Trim)
                                    str = str & Chr(9) & String.Format("{0}", dr("PayTicketID").ToString.Trim)
                                    ' Types 0 and 2 go in the due column and types 1 and 3 in the
                                    ' paid column, with the return types negated. For example, a
                                    ' sale of 100 (type 0) followed by a return of 40 (type 2)
                                    ' shows 100.00 and -40.00 and leaves mTotalPay at 60.
                                    Select Case dr("OrderType")
                                        Case 0
                                            str = str & Chr(9) & String.Format("{0}", Format(dr("Money"), "0.00"))
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            mTotalPay = mTotalPay + dr("Money")
                                        Case 1
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            str = str & Chr(9) & String.Format("{0}", Format(dr("Money"), "0.00"))
                                            mTotalReceipt = mTotalReceipt + dr("Money")
                                        Case 2
                                            str = str & Chr(9) & String.Format("{0}", Format(-dr("Money"), "0.00"))
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            mTotalPay = mTotalPay - dr("Money")
                                        Case 3
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            str = str & Chr(9) & String.Format("{0}", Format(-dr("Money"), "0.00"))
                                            mTotalReceipt = mTotalReceipt - dr("Money")
                                    End Select
                                    str = str & Chr(9) & String.Format("{0}", dr("Remark").ToString.Trim)
                                    If RadioPart.Checked Then
                                        FlexGridHistory.AddItem(str, 1)
                                        ' The loop stops once due minus paid equals the balance
                                        ' shown in FlexGrid column 9. For a balance of 300 whose
                                        ' newest entry is a type-0 amount of 300, the first entry
                                        ' gives 300 − 0 = 300, so only that row is shown.
                                        If Convert.ToDouble(mTotalPay - mTotalReceipt) = Val(FlexGrid.Item(FlexGrid.Row, 9).ToString.Trim) Then Exit For
                                    Else
                                        FlexGridHistory.AddItem(str)
                                    End If
                                Next

                                ' The ledger of the supplier with the same name is appended to the
                                ' same grid and to the same running totals. Its signs are
                                ' reversed, because money owed to that supplier offsets what the
                                ' customer owes.
                                mCustomerProvideID = MyBllProvide.GetProvideID(mCustomerProvideName)
                                ' Exit Select leaves only the inner Select on the type label, so
                                ' the history total row below is still added when no supplier has
                                ' this name.
                                If mCustomerProvideID = "" Then Exit Select
                                Dim mDvProvide_Money As DataView = MyBllProvideMoney.GetList("ProvideID='" & Replace(mCustomerProvideID, "'", "''") & "' and [Money] <> 0").Tables(0).DefaultView
                                If RadioDate.Checked Then
                                    mDvProvide_Money.RowFilter = str_sql
                                End If
                                If RadioPart.Checked Then
                                    mDvProvide_Money.Sort = "ID DESC"
                                End If
                                For Each dr In mDvProvide_Money
                                    str = ""
                                    str = str & Chr(9) & String.Format("{0}", dr("OrderID").ToString.Trim)
                                    Select Case dr("OrderType")
                                        Case 0
                                            str = str & Chr(9) & String.Format("{0}", "采购收货应付款")
                                            str = str & Chr(9) & String.Format("{0}", "")
                                        Case 1
                                            str = str & Chr(9) & String.Format("{0}", "采购收货实付款")
                                            str = str & Chr(9) & String.Format("{0}", dr("PayMoneyMan").ToString.Trim)
                                        Case 2
                                            str = str & Chr(9) & String.Format("{0}", "采购退货应退款")
                                            str = str & Chr(9) & String.Format("{0}", "")
                                        Case 3
                                            str = str & Chr(9) & String.Format("{0}", "采购退货实退款")
                                            str = str & Chr(9) & String.Format("{0}", dr("ReceiptMoneyMan").ToString.Trim)
                                    End Select
                                    str = str & Chr(9) & String.Format("{0}", Format(dr("MoneyDate"), "yyyy-MM-dd"))
                                    str = str & Chr(9) & String.Format("{0}", dr("PayType").ToString.Trim)
                                    str = str & Chr(9) & String.Format("{0}", dr("PayTicketID").ToString.Trim)
                                    Select Case dr("OrderType")
                                        Case 0
                                            ' In the supplier ledger, types 0 and 1 are subtracted
                                            ' and types 2 and 3 added. For example, a purchase of
                                            ' 200 (type 0) shows -200.00 in the due column and
                                            ' lowers mTotalPay by 200.
                                            str = str & Chr(9) & String.Format("{0}", Format(-dr("Money"), "0.00"))
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            mTotalPay = mTotalPay - dr("Money")
                                        Case 1
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            str = str & Chr(9) & String.Format("{0}", Format(-dr("Money"), "0.00"))
                                            mTotalReceipt = mTotalReceipt - dr("Money")
                                        Case 2
                                            str = str & Chr(9) & String.Format("{0}", Format(dr("Money"), "0.00"))
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            mTotalPay = mTotalPay + dr("Money")
                                        Case 3
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            str = str & Chr(9) & String.Format("{0}", Format(dr("Money"), "0.00"))
                                            mTotalReceipt = mTotalReceipt + dr("Money")
                                    End Select
                                    str = str & Chr(9) & String.Format("{0}", dr("Remark").ToString.Trim)
                                    If RadioPart.Checked Then
                                        FlexGridHistory.AddItem(str, 1)
                                        ' The totals already include the customer entries, so in
                                        ' partial mode the stop test checks the combined net
                                        ' against the netted balance in column 9.
                                        If Convert.ToDouble(mTotalPay - mTotalReceipt) = Val(FlexGrid.Item(FlexGrid.Row, 9).ToString.Trim) Then Exit For
                                    Else
                                        FlexGridHistory.AddItem(str)
                                    End If
                                Next
                            Case "供应商"
                                ' For supplier rows, column 1 already holds the ProvideID, so no
                                ' lookup by name is needed. The sign rules match the supplier part
                                ' of the customer case.
                                Dim mDvProvide_Money As DataView = MyBllProvideMoney.GetList("ProvideID='" & Replace(mCustomerProvideID, "'", "''") & "' and [Money] <> 0").Tables(0).DefaultView
                                If RadioDate.Checked Then
                                    mDvProvide_Money.RowFilter = str_sql
                                End If
                                If RadioPart.Checked Then
                                    mDvProvide_Money.Sort = "ID DESC"
                                End If
                                For Each dr In mDvProvide_Money
                                    str = ""
                                    str = str & Chr(9) & String.Format("{0}", dr("OrderID").ToString.Trim)
                                    Select Case dr("OrderType")
                                        Case 0
                                            str = str & Chr(9) & String.Format("{0}", "采购收货应付款")
                                            str = str & Chr(9) & String.Format("{0}", "")
                                        Case 1
                                            str = str & Chr(9) & String.Format("{0}", "采购收货实付款")
                                            str = str & Chr(9) & String.Format("{0}", dr("PayMoneyMan").ToString.Trim)
                                        Case 2
                                            str = str & Chr(9) & String.Format("{0}", "采购退货应退款")
                                            str = str & Chr(9) & String.Format("{0}", "")
                                        Case 3
                                            str = str & Chr(9) & String.Format("{0}", "采购退货实退款")
                                            str = str & Chr(9) & String.Format("{0}", dr("ReceiptMoneyMan").ToString.Trim)
                                    End Select
                                    str = str & Chr(9) & String.Format("{0}", Format(dr("MoneyDate"), "yyyy-MM-dd"))
                                    str = str & Chr(9) & String.Format("{0}", dr("PayType").ToString.Trim)
                                    str = str & Chr(9) & String.Format("{0}", dr("PayTicketID").ToString.Trim)
                                    Select Case dr("OrderType")
                                        Case 0
                                            str = str & Chr(9) & String.Format("{0}", Format(-dr("Money"), "0.00"))
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            mTotalPay = mTotalPay - dr("Money")
                                        Case 1
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            str = str & Chr(9) & String.Format("{0}", Format(-dr("Money"), "0.00"))
                                            mTotalReceipt = mTotalReceipt - dr("Money")
                                        Case 2
                                            str = str & Chr(9) & String.Format("{0}", Format(dr("Money"), "0.00"))
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            mTotalPay = mTotalPay + dr("Money")
                                        Case 3
                                            str = str & Chr(9) & String.Format("{0}", "")
                                            str = str & Chr(9) & String.Format("{0}", Format(dr("Money"), "0.00"))
                                            mTotalReceipt = mTotalReceipt + dr("Money")
                                    End Select
                                    str = str & Chr(9) & String.Format("{0}", dr("Remark").ToString.Trim)
                                    If RadioPart.Checked Then
                                        FlexGridHistory.AddItem(str, 1)
                                        If Convert.ToDouble(mTotalPay - mTotalReceipt) = Val(FlexGrid.Item(FlexGrid.Row, 9).ToString.Trim) Then Exit For
                                    Else
                                        FlexGridHistory.AddItem(str)
                                    End If
                                Next
                        End Select
                    ElseIf My.Resources.BlnAccountConfusion = "False" Then
                        ' Customer-only mode reads only the customer ledger, with the same column
                        ' layout, signs, filtering and stop test as the netted customer branch.
                        Dim dv As DataView = MyBllCustomerMoney.GetList("CustomerID='" & Replace(mCustomerProvideID, "'", "''") & "' and [Money] <> 0").Tables(0).DefaultView
                        If RadioDate.Checked Then
                            dv.RowFilter = str_sql
                        End If
                        If RadioPart.Checked Then
                            dv.Sort = "ID DESC"
                        End If
                        For Each dr In dv
                            str = ""
                            str = str & Chr(9) & String.Format("{0}", dr("OrderID").ToString.Trim)
                            Select Case dr("OrderType")
                                Case 0
                                    str = str & Chr(9) & String.Format("{0}", "销售商品应付款")
                                    str = str & Chr(9) & String.Format("{0}", "")
                                Case 1
                                    str = str & Chr(9) & String.Format("{0}", "销售商品实付款")
                                    str = str & Chr(9) & String.Format("{0}", dr("ReceiptMoneyMan").ToString.Trim)
                                Case 2
                                    str = str & Chr(9) & String.Format("{0}", "销售退货应退款")
                                    str = str & Chr(9) & String.Format("{0}", "")
                                Case 3
                                    str = str & Chr(9) & String.Format("{0}", "销售退货实退款")
                                    str = str & Chr(9) & String.Format("{0}", dr("PayMoneyMan").ToString.Trim)
                            End Select
                            str = str & Chr(9) & String.Format("{0}", Format(dr("MoneyDate"), "yyyy-MM-dd"))
                            str = str & Chr(9) & String.Format("{0}", dr("PayType").ToString.Trim)
                            str = str & Chr(9) & String.Format("{0}", dr("PayTicketID").ToString.Trim)
                            Select Case dr("OrderType")
                                Case 0
                                    str = str & Chr(9) & String.Format("{0}", Format(dr("Money"), "0.00"))
                                    str = str & Chr(9) & String.Format("{0}", "")
                                    mTotalPay = mTotalPay + dr("Money")
                                Case 1
                                    str = str & Chr(9) & String.Format("{0}", "")
                                    str = str & Chr(9) & String.Format("{0}", Format(dr("Money"), "0.00"))
                                    mTotalReceipt = mTotalReceipt + dr("Money")
                                Case 2
                                    str = str & Chr(9) & String.Format("{0}", Format(-dr("Money"), "0.00"))
                                    str = str & Chr(9) & String.Format("{0}", "")
                                    mTotalPay = mTotalPay - dr("Money")
                                Case 3
                                    str = str & Chr(9) & String.Format("{0}", "")
                                    str = str & Chr(9) & String.Format("{0}", Format(-dr("Money"), "0.00"))
                                    mTotalReceipt = mTotalReceipt - dr("Money")
                            End Select
                            str = str & Chr(9) & String.Format("{0}", dr("Remark").ToString.Trim)
                            If RadioPart.Checked Then
                                FlexGridHistory.AddItem(str, 1)
                                If Convert.ToDouble(mTotalPay - mTotalReceipt) = Val(FlexGrid.Item(FlexGrid.Row, 9).ToString.Trim) Then Exit For
                            Else
                                FlexGridHistory.AddItem(str)
                            End If
                        Next
                    End If

                    ' A leading tab and six labels fill columns 1–6, and the due and paid totals
                    ' land in columns 7 and 8.
                    str = Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9) & "合计" & Chr(9)
                    str &= Format(mTotalPay, "0.00") & Chr(9) & Format(mTotalReceipt, "0.00") & Chr(9)
                    FlexGridHistory.AddItem(str)

                    FlexGridHistory.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
                    FlexGridHistory.Rows(FlexGridHistory.Rows.Count - 1).AllowMerging = True
                    ' The two total columns are kept out of merging so that equal totals, for
                    ' example both 0.00, stay in separate cells instead of joining the label cells
                    ' or each other.
                    FlexGridHistory.Cols(7).AllowMerging = False
                    FlexGridHistory.Cols(8).AllowMerging = False
                    FlexGridHistory.Refresh()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' RefreshDetail never tests RadioAll. Selecting it works only by clearing the other two
    ''' options, which gives the full, unfiltered history.
    ''' </summary>
    Private Sub RadioAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioAll.Click
        RefreshDetail()
    End Sub

    Private Sub RadioPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioPart.Click
        RefreshDetail()
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub ToolImportObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolImportObject.Click
        ' A file name that is empty after trimming is ignored. IncludeFixedCells writes the header
        ' row to the sheet as well.
        If SaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim str_Name As String = SaveFileDialog.FileName.Trim
            If str_Name = "" Then
                Exit Sub
            Else
                FlexGrid.SaveExcel(str_Name, "应收列表", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
            End If
        End If
    End Sub

    Private Sub ToolImportHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolImportHistory.Click
        If SaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim str_Name As String = SaveFileDialog.FileName.Trim
            If str_Name = "" Then
                Exit Sub
            Else
                ' Saves the history grid as shown on screen, so the filter, partial mode and total
                ' row last applied by RefreshDetail are what gets exported.
                FlexGridHistory.SaveExcel(str_Name, "应收实收明细", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
            End If
        End If
    End Sub

    Private Sub ToolPrintObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolPrintObject.Click
        FlexGrid.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10, FontStyle.Regular)
        ' The header holds a title line, a blank line and today's date line, each placed by
        ' leading spaces. The footer holds {0} and {1} placeholders for the page numbering.
        FlexGrid.PrintParameters.Header = Space(60) & "应收报表" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Space(100) & "统计日期：" & DateTime.Today.ToString("yyyy-MM-dd")
        FlexGrid.PrintParameters.Footer = Space(46) & "第{0}页共{1}页"
        FlexGrid.PrintGrid("应收报表", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog)
    End Sub

    Private Sub ToolPrintHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolPrintHistory.Click
        ' The two sums are copied from the text of the history total row, columns 7 and 8. The
        ' loop runs from 1 to Count − 2, skipping the header and the total row; with three entries
        ' Count is 5, so i runs 1 to 3. Grid columns 1–9 map to report columns 0–8.
        With New RptReceiptPayDetail
            .lblTitle.Text = "应收实收单"
            .Lbltitle1.Text = "应收金额"
            .Lbltitle2.Text = "实收金额"
            .lblSum1.Text = FlexGridHistory.Rows(FlexGridHistory.Rows.Count - 1).Item(7).ToString
            .lblSum2.Text = FlexGridHistory.Rows(FlexGridHistory.Rows.Count - 1).Item(8).ToString
            Dim mRow As DataRow
            For i As Integer = 1 To FlexGridHistory.Rows.Count - 2
                mRow = .DataSet1.Tables(0).NewRow
                mRow(0) = StringPlus.Cstr(FlexGridHistory.Rows(i).Item(1))
                mRow(1) = StringPlus.Cstr(FlexGridHistory.Rows(i).Item(2))
                mRow(2) = StringPlus.Cstr(FlexGridHistory.Rows(i).Item(3))
                mRow(3) = StringPlus.Cstr(FlexGridHistory.Rows(i).Item(4))
                mRow(4) = StringPlus.Cstr(FlexGridHistory.Rows(i).Item(5))
                mRow(5) = StringPlus.Cstr(FlexGridHistory.Rows(i).Item(6))
                mRow(6) = StringPlus.Cstr(FlexGridHistory.Rows(i).Item(7))
                mRow(7) = StringPlus.Cstr(FlexGridHistory.Rows(i).Item(8))
                mRow(8) = StringPlus.Cstr(FlexGridHistory.Rows(i).Item(9))
                .DataSet1.Tables(0).Rows.Add(mRow)
            Next
            .ShowPreview()
        End With
    End Sub

    Private Sub RadioDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioDate.CheckedChanged
        ' Only the date option listens to CheckedChanged. Turning it off just disables the pickers
        ' without refreshing, because the newly chosen option's Click handler refreshes.
        If RadioDate.Checked Then
            DateLarge.Enabled = True
            DateSmall.Enabled = True
            RefreshDetail()
        Else
            DateLarge.Enabled = False
            DateSmall.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both pickers, and a changed date refreshes the history only while the
    ''' date option is checked.
    ''' </summary>
    Private Sub DateLarge_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateLarge.ValueChanged, DateSmall.ValueChanged
        If RadioDate.Checked Then
            RefreshDetail()
        End If
    End Sub
End Class
