' Builds a statement of account for the party given by CorpID over a date range, as payables or
' receivables depending on ReportType. Just before printing, BeforePrint fills the header, fetches
' an opening balance as of DateSmall, and walks that party's nonzero money records within the
' range. Each record becomes one row in DataSet1's first table: date, order ID, detail text,
' increase or decrease, and running balance. GetDetail supplies the detail text, either from the
' order's line items or from the payment record. ReportType, CorpID, CorpName, DateSmall and
' DateLarge must be set before printing, because BeforePrint reads them all.
Imports MELSALIN.BLL
Imports System.Text

Public Class RptCheckAccount

    ''' <summary>
    ''' Selects the BLL class, label text and detail lookups used. Left unset, it is ShouldPay, the
    ''' enum's first value.
    ''' </summary>
    Public ReportType As CheckType
    Public CorpID, CorpName As String
    Public DateSmall, DateLarge As Date

    ''' <summary>
    ''' ShouldPay drives the payable branch through ProvideMoney. ShouldShould drives the receivable
    ''' branch through CustomerMoney.
    ''' </summary>
    Enum CheckType
        ShouldPay
        ShouldShould
    End Enum

    ''' <summary>
    ''' Shared by BeforePrint for the record lists and by GetDetail for single payment records.
    ''' </summary>
    Dim MyBllProvideMoney As New ProvideMoney
    Dim MyBllCustomerMoney As New CustomerMoney

    Private Sub RptCheckAccount_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint

        TxtCorpName.Text = CorpName
        TxtSmallDate.Text = DateSmall.ToString("yyyy-MM-dd")
        TxtDateLarge.Text = DateLarge.ToString("yyyy-MM-dd")

        ' The date filter compares yyyy-MM-dd text. .Date drops the time, and both ends are
        ' inclusive, so a one-day range has DateSmall equal to DateLarge.
        Dim strFilter, strFilterCol As String

        '过滤条件
        strFilter = "MoneyDate >= '" & Format(DateSmall.Date, "yyyy-MM-dd") & "' And MoneyDate <= '" & Format(DateLarge.Date, "yyyy-MM-dd") & "'"

        Select Case ReportType

            Case CheckType.ShouldPay
                LblCorp.Text = "应付单位:"
                LblAdd.Text = "应付增加"
                LblPlus.Text = "应付减少"
                LblYUE.Text = "应付余额"

                Dim decUpMoney, decSubMoney, decBefore As Object
                ' The opening balance is looked up with the start date's formatted text and held
                ' as Object. The later += and -= are therefore late-bound.
                decUpMoney = MyBllProvideMoney.GetEndDateShouldPay(TxtSmallDate.Text, CorpID)

                ' Decimal.Round uses banker's rounding, so 123.45 shows as 123.4 and 123.55 as
                ' 123.6.
                TxtUpMoney.Text = Decimal.Round(decUpMoney, 1)

                ' Doubling quotes keeps an ID such as O'Neil inside the literal as 'O''Neil'.
                ' Records whose Money is 0 are excluded and never appear as rows.
                strFilterCol = "ProvideID='" & Replace(CorpID, "'", "''") & "' And [Money] <> 0 And " & strFilter
                Dim view As DataView = MyBllProvideMoney.GetList(strFilterCol).Tables(0).DefaultView
                For Each drView As DataRowView In view
                    Dim drAdd As DataRow = DataSet1.Tables(0).NewRow

                    drAdd(0) = Format(drView("MoneyDate"), "yyyy-MM-dd")
                    drAdd(1) = drView("OrderID").ToString

                    drAdd(2) = GetDetail(drView("OrderID"), drView("OrderType"), ReportType)
                    ' Types 0 and 3 raise the balance and fill column 3, while types 1 and 2 lower
                    ' it and fill column 4. Any other type leaves the balance unchanged and both
                    ' columns unset.
                    Select Case drView("OrderType") '0--进货 1--付款 2--退货 3--其他应付款
                        Case 0
                            ' Each amount is rounded before it is added. For example, an opening
                            ' balance of 100.0, then 50.04 in type 0, then 30 in type 1, gives
                            ' 150.0 and then 120.0.
                            decUpMoney += Decimal.Round(drView("Money"), 1)
                            drAdd(3) = Decimal.Round(drView("Money"), 1)
                            drAdd(4) = ""
                        Case 1
                            decUpMoney -= Decimal.Round(drView("Money"), 1)
                            drAdd(3) = ""
                            drAdd(4) = Decimal.Round(drView("Money"), 1)
                        Case 2
                            decUpMoney -= Decimal.Round(drView("Money"), 1)
                            drAdd(3) = ""
                            drAdd(4) = Decimal.Round(drView("Money"), 1)
                        Case 3
                            decUpMoney += Decimal.Round(drView("Money"), 1)
                            drAdd(3) = Decimal.Round(drView("Money"), 1)
                            drAdd(4) = ""
                    End Select

                    ' This is the balance after the row's record, so the last row shows the
                    ' closing balance for the range.
                    drAdd(5) = Decimal.Round(decUpMoney, 1)

                    DataSet1.Tables(0).Rows.Add(drAdd)
                Next

            ' Mirrors the payable branch, with customer records and the receivable opening
            ' balance.
            Case CheckType.ShouldShould
                LblCorp.Text = "应收单位:"
                LblAdd.Text = "应收增加"
                LblPlus.Text = "应收减少"
                LblYUE.Text = "应收余额"

                Dim decUpMoney, decSubMoney, decBefore As Object
                decUpMoney = MyBllCustomerMoney.GetEndDateShouldReceipt(TxtSmallDate.Text, CorpID)

                TxtUpMoney.Text = Decimal.Round(decUpMoney, 1)

                strFilterCol = "CustomerID='" & Replace(CorpID, "'", "''") & "' And [Money] <> 0 And " & strFilter
                Dim view As DataView = MyBllCustomerMoney.GetList(strFilterCol).Tables(0).DefaultView
                For Each drView As DataRowView In view
                    Dim drAdd As DataRow = DataSet1.Tables(0).NewRow

                    drAdd(0) = Format(drView("MoneyDate"), "yyyy-MM-dd")
                    drAdd(1) = drView("OrderID").ToString

                    drAdd(2) = GetDetail(drView("OrderID"), drView("OrderType"), ReportType)
                    ' Uses the same sign mapping as the payable branch: types 0 and 3 add, and
                    ' types 1 and 2 subtract.
                    Select Case drView("OrderType") '0--销售 1--收款 2--退款 3--其他应收款
                        Case 0
                            decUpMoney += Decimal.Round(drView("Money"), 1)
                            drAdd(3) = Decimal.Round(drView("Money"), 1)
                            drAdd(4) = ""
                        Case 1
                            decUpMoney -= Decimal.Round(drView("Money"), 1)
                            drAdd(3) = ""
                            drAdd(4) = Decimal.Round(drView("Money"), 1)
                        Case 2
                            decUpMoney -= Decimal.Round(drView("Money"), 1)
                            drAdd(3) = ""
                            drAdd(4) = Decimal.Round(drView("Money"), 1)
                        Case 3
                            decUpMoney += Decimal.Round(drView("Money"), 1)
                            drAdd(3) = Decimal.Round(drView("Money"), 1)
                            drAdd(4) = ""
                    End Select

                    drAdd(5) = Decimal.Round(decUpMoney, 1)

                    DataSet1.Tables(0).Rows.Add(drAdd)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Returns multi-line text, one AppendLine per entry. For item orders, each entry reads
    ''' [name]-[spec]-[amount]-[price]-[total];. For other types, it gives four payer, payee,
    ''' settlement and ticket lines. The result is an empty string when no item rows exist or the
    ''' payment model is Nothing.
    ''' </summary>
    Private Function GetDetail(ByVal OrderID As String, ByVal OrderType As Integer, ByVal ReportType As CheckType) As String
        Dim strDetail As New StringBuilder
        Dim BllWareInDetail As New WareInDetail
        Dim BllWareInBackDetail As New WareInBackDetail
        Dim BllWareOutDetail As New WareOutDetail
        Dim BllWareOutBackDetail As New WareOutBackDetail
        Dim dtTable As New DataTable
        Dim mModelProvideMoney As New MELSALIN.Model.ProvideMoney
        Dim mModelCustomerMoney As New MELSALIN.Model.CustomerMoney

        Select Case ReportType
            Case CheckType.ShouldPay
                Select Case OrderType
                    Case 0 '进货商品表
                        ' Item rows are looked up by OrderID, with embedded quotes doubled as in
                        ' BeforePrint.
                        dtTable = BllWareInDetail.GetList("OrderID='" & Replace(OrderID, "'", "''") & "'").Tables(0)

                        Dim strRow As String
                        For Each drRow As DataRow In dtTable.Rows

                            ' Price is shown with one decimal, but the total is Price times Amount
                            ' unrounded. For example, price 2.25 and amount 3 show as [2.3]-[6.75]
                            ' in the invariant culture.
                            strRow = "[" & drRow("WareName").ToString & "]-[" & drRow("Spec").ToString & "]-[" _
                            & drRow("Amount").ToString & "]-[" & Decimal.Parse(drRow("Price").ToString).ToString("0.0") & "]-[" & (drRow("Price") * drRow("Amount")).ToString & "];"

                            strDetail.AppendLine(strRow)

                        Next


                    Case 2 '退货单
                        dtTable = BllWareInBackDetail.GetList("OrderID='" & Replace(OrderID, "'", "''") & "'").Tables(0)

                        Dim strRow As String
                        For Each drRow As DataRow In dtTable.Rows

                            strRow = "[" & drRow("WareName").ToString & "]-[" & drRow("Spec").ToString & "]-[" _
                            & drRow("Amount").ToString & "]-[" & Decimal.Parse(drRow("Price").ToString).ToString("0.0") & "]-[" & (drRow("Price") * drRow("Amount")).ToString & "];"
                            strDetail.AppendLine(strRow)
                        Next


                    ' Also covers type 3 and any unlisted type. OrderID is used as the key of the
                    ' payment record.
                    Case Else '付款
                        mModelProvideMoney = MyBllProvideMoney.GetModel(OrderID)
                        If Not mModelProvideMoney Is Nothing Then
                            strDetail.AppendLine("付款人:" & mModelProvideMoney.PayMoneyMan)
                            strDetail.AppendLine("收款人:" & mModelProvideMoney.ReceiptMoneyMan)
                            strDetail.AppendLine("结算方式:" & mModelProvideMoney.PayType)
                            strDetail.AppendLine("票据号码:" & mModelProvideMoney.PayTicketID)
                        End If

                End Select

            Case CheckType.ShouldShould
                Select Case OrderType
                    Case 0 '零售清单
                        dtTable = BllWareOutDetail.GetList("OrderID='" & Replace(OrderID, "'", "''") & "'").Tables(0)

                        Dim strRow As String
                        For Each drRow As DataRow In dtTable.Rows

                            ' Unlike the payable branch, an empty Spec is shown as *.
                            strRow = "[" & drRow("WareName").ToString & "]-[" & _
                                    IIf(drRow("Spec").ToString = "", "*", drRow("Spec").ToString) & "]-[" _
                                    & drRow("Amount").ToString & "]-[" & Decimal.Parse(drRow("Price").ToString).ToString("0.0") & "]-[" & (drRow("Price") * drRow("Amount")).ToString & "];"

                            strDetail.AppendLine(strRow)
                        Next
                    Case 2 '退货清单
                        dtTable = BllWareOutBackDetail.GetList("OrderID='" & Replace(OrderID, "'", "''") & "'").Tables(0)

                        Dim strRow As String
                        For Each drRow As DataRow In dtTable.Rows

                            strRow = "[" & drRow("WareName").ToString & "]-[" & _
                                    IIf(drRow("Spec").ToString = "", "*", drRow("Spec").ToString) & "]-[" _
                                    & drRow("Amount").ToString & "]-[" & Decimal.Parse(drRow("Price").ToString).ToString("0.0") & "]-[" & (drRow("Price") * drRow("Amount")).ToString & "];"
                            strDetail.AppendLine(strRow)
                        Next
                    ' Also covers type 3 and any unlisted type, reading the customer payment
                    ' record by OrderID.
                    Case Else '收款凭证
                        mModelCustomerMoney = MyBllCustomerMoney.GetModel(OrderID)

                        If Not mModelCustomerMoney Is Nothing Then
                            strDetail.AppendLine("付款人:" & mModelCustomerMoney.PayMoneyMan)
                            strDetail.AppendLine("收款人:" & mModelCustomerMoney.ReceiptMoneyMan)
                            strDetail.AppendLine("结算方式:" & mModelCustomerMoney.PayType)
                            strDetail.AppendLine("票据号码:" & mModelCustomerMoney.PayTicketID)
                        End If

                End Select
        End Select

        ' AppendLine adds a line break after every entry, so the text always ends with a newline
        ' when it is not empty.
        Return strDetail.ToString
    End Function


End Class
