''' <summary>
''' Shows eight money totals for a chosen date range and can list, print or export the records
''' behind any one of them. A search builds eight filter strings, fetches eight tables and sums each
''' table's Money column. Slots 1 to 4 come from the provide-money service and slots 5 to 8 from the
''' customer-money service, with order types 0 to 3 in each group. A slot's button loads that table
''' into the grid. The shared PrintWho field remembers which slot is shown, so a new search redraws
''' it and printing picks the matching heading and total.
''' </summary>
Public Class FrmMoneyReport
    Inherits System.Windows.Forms.Form
    Private MyBllProvideMoney As New MELSALIN.BLL.ProvideMoney
    Private MyBllCustomerMoney As New MELSALIN.BLL.CustomerMoney

    ''' <summary>
    ''' The arrays are sized 8, so they run from 0 to 8; index 0 is never used, and slots 1 to 8
    ''' match ButtonEdit1 to ButtonEdit8.
    ''' </summary>
    Dim MyDataTable(8) As DataTable
    Dim StrSQLWhere(8) As String
    Dim SumMoney(8) As Decimal
    ''' <summary>
    ''' Stays 0 until FillGrid first runs; 0 means the grid shows no slot, so a search skips the
    ''' redraw and printing gets an empty heading and total.
    ''' </summary>
    Dim PrintWho As Integer = 0

#Region " 统计功能 "
    ''' <summary>
    ''' 查找并统计
    ''' </summary>
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        ' The order matters: tables need the filters, and the sums need the tables. The grid is
        ' redrawn after the refetch so it shows the new data.
        InitStrSQLWhere()   '初始化StrSQLWhere()
        InitDataTable() '初始化数据表
        InitSumMoney()  '初始化总计
        If PrintWho > 0 Then FillGrid(PrintWho)

        ' Shows one decimal, so 1234.56 appears as "1234.6". Printing reads this text, so the
        ' printed total has one decimal while grid rows have two.
        ButtonEdit1.EditValue = SumMoney(1).ToString("0.0")
        ButtonEdit2.EditValue = SumMoney(2).ToString("0.0")
        ButtonEdit3.EditValue = SumMoney(3).ToString("0.0")
        ButtonEdit4.EditValue = SumMoney(4).ToString("0.0")
        ButtonEdit5.EditValue = SumMoney(5).ToString("0.0")
        ButtonEdit6.EditValue = SumMoney(6).ToString("0.0")
        ButtonEdit7.EditValue = SumMoney(7).ToString("0.0")
        ButtonEdit8.EditValue = SumMoney(8).ToString("0.0")
    End Sub
    ''' <summary>
    ''' 初始化StrSQLWhere()
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitStrSQLWhere()
        ' Slots n and n+4 get the same filter but are run against different services in
        ' InitDataTable.
        StrSQLWhere(1) = BuildStrSQLWhere("0")
        StrSQLWhere(2) = BuildStrSQLWhere("1")
        StrSQLWhere(3) = BuildStrSQLWhere("2")
        StrSQLWhere(4) = BuildStrSQLWhere("3")

        StrSQLWhere(5) = BuildStrSQLWhere("0")
        StrSQLWhere(6) = BuildStrSQLWhere("1")
        StrSQLWhere(7) = BuildStrSQLWhere("2")
        StrSQLWhere(8) = BuildStrSQLWhere("3")
    End Sub
    ''' <summary>
    ''' 初始化总计
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitSumMoney()
        Dim DR As DataRow
        Dim I As Integer = 0
        ' Each total is reset before summing. An empty table gives 0. The loop adds values
        ' late-bound from the Money column.
        For I = 1 To 8
            SumMoney(I) = 0
            For Each DR In MyDataTable(I).Rows
                SumMoney(I) += DR("Money")
            Next
        Next
    End Sub
    ''' <summary>
    ''' 初始化数据表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitDataTable()
        MyDataTable(1) = MyBllProvideMoney.GetList(StrSQLWhere(1)).Tables(0)
        MyDataTable(2) = MyBllProvideMoney.GetList(StrSQLWhere(2)).Tables(0)
        MyDataTable(3) = MyBllProvideMoney.GetList(StrSQLWhere(3)).Tables(0)
        MyDataTable(4) = MyBllProvideMoney.GetList(StrSQLWhere(4)).Tables(0)

        MyDataTable(5) = MyBllCustomerMoney.GetList(StrSQLWhere(5)).Tables(0)
        MyDataTable(6) = MyBllCustomerMoney.GetList(StrSQLWhere(6)).Tables(0)
        MyDataTable(7) = MyBllCustomerMoney.GetList(StrSQLWhere(7)).Tables(0)
        MyDataTable(8) = MyBllCustomerMoney.GetList(StrSQLWhere(8)).Tables(0)
    End Sub
    ''' <summary>
    ''' 创建 StrSQLWhere
    ''' </summary>
    ''' <param name="OrderType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function BuildStrSQLWhere(ByVal OrderType As String) As String
        ' OrderType is added without quotes, so the column is compared as a number.
        Dim StrWhere As String = "OrderType = " & OrderType
        ' Both bounds are inclusive and use only the date part of each picker, written as
        ' yyyy-MM-dd text.
        StrWhere += " And ( MoneyDate >= '" & Format(DateSmall.Value.Date, "yyyy-MM-dd") & "' " _
            & "And MoneyDate <='" & Format(DateLarge.Value.Date, "yyyy-MM-dd") & "')"

        ' Rows with zero money are left out, so they are neither listed nor counted in the totals.
        StrWhere += " And ([Money] <> 0)"
        Return StrWhere
    End Function

#End Region

#Region " 填充表格 "
    ''' <summary>
    ''' 填充Grid
    ''' </summary>
    ''' <param name="Index">要填充到那张表</param>
    ''' <remarks></remarks>
    Private Sub FillGrid(ByVal Index As Integer)
        Dim DR As DataRow
        Dim Sql As String = ""

        ' Setting the count to 1 keeps only the fixed header row and clears earlier data rows.
        FlexGrid.Rows.Count = 1
        For Each DR In MyDataTable(Index).Rows
            Sql = ""
            ' Each row is one tab-separated string. The leading tab leaves column 0 empty, so the
            ' order ID lands in column 1, followed by person, date, pay type, ticket, money and
            ' remark.
            Sql += vbTab & String.Format("{0}", DR("OrderID").ToString.Trim)
            Select Case Index
                ' Slots 1, 2, 7 and 8 list the payer; slots 3 to 6 list the receiver.
                Case 1, 2, 7, 8
                    Sql += vbTab & String.Format("{0}", DR("PayMoneyMan").ToString.Trim)
                Case 3, 4, 5, 6
                    Sql += vbTab & String.Format("{0}", DR("ReceiptMoneyMan").ToString.Trim)
            End Select
            Sql += vbTab & String.Format("{0}", Format(DR("MoneyDate"), "yyyy-MM-dd"))
            Sql += vbTab & String.Format("{0}", DR("PayType").ToString.Trim)
            Sql += vbTab & String.Format("{0}", DR("PayTicketID").ToString.Trim)
            Sql += vbTab & String.Format("{0}", Format(DR("Money"), "0.00"))
            Sql += vbTab & String.Format("{0}", DR("Remark").ToString.Trim)

            FlexGrid.AddItem(Sql)
            FlexGrid.Rows(FlexGrid.Rows.Count - 1).Height = 25 '设置行高
        Next
        ' Set after filling, so a failed fill leaves the earlier slot recorded.
        PrintWho = Index
    End Sub

    ''' <summary>
    ''' Shows rows from the last search; clicking does not refetch.
    ''' </summary>
    Private Sub ButtonEdit1_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit1.ButtonClick
        FillGrid(1)
    End Sub

    Private Sub ButtonEdit2_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit2.ButtonClick
        FillGrid(2)
    End Sub

    Private Sub ButtonEdit3_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit3.ButtonClick
        FillGrid(3)
    End Sub

    Private Sub ButtonEdit4_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit4.ButtonClick
        FillGrid(4)
    End Sub

    Private Sub ButtonEdit5_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit5.ButtonClick
        FillGrid(5)
    End Sub

    Private Sub ButtonEdit6_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit6.ButtonClick
        FillGrid(6)
    End Sub

    Private Sub ButtonEdit7_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit7.ButtonClick
        FillGrid(7)
    End Sub

    Private Sub ButtonEdit8_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit8.ButtonClick
        FillGrid(8)
    End Sub
#End Region

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim ReportHead As String = ""
        Dim ReportMoney As String = ""
        Select Case PrintWho
            Case 1
                ReportHead = "采购应付款"
                ReportMoney = ButtonEdit1.Text
            Case 2
                ReportHead = "采购实付款"
                ReportMoney = ButtonEdit2.Text
            Case 3
                ReportHead = "采购应退款"
                ReportMoney = ButtonEdit3.Text
            Case 4
                ReportHead = "采购实退款"
                ReportMoney = ButtonEdit4.Text
            Case 5
                ReportHead = "销售应收款"
                ReportMoney = ButtonEdit5.Text
            Case 6
                ReportHead = "销售实收款"
                ReportMoney = ButtonEdit6.Text
            Case 7
                ReportHead = "销售应退款"
                ReportMoney = ButtonEdit7.Text
            Case 8
                ReportHead = "销售实退款"
                ReportMoney = ButtonEdit8.Text
        End Select
        ' Integer division centres the gap: a 5-character heading gives (31-5)\2 = 13 spaces
        ' between the header fields. A heading longer than 31 characters would give a negative
        ' count.
        Dim SpaceCount As Integer = (31 - ReportHead.Length) \ 2
        FlexGrid.PrintParameters.HeaderFont = New Font("Tahoma", 10, FontStyle.Regular)

        ' The heading is indented 60 spaces and followed by a blank line. The date range, total
        ' and today's date share the next line.
        FlexGrid.PrintParameters.Header = _
        Space(60) & ReportHead & vbCrLf & vbCrLf & _
        "截至日期:" & DateSmall.Value.ToString("yyyy-MM-dd 至 ") & DateLarge.Value.ToString("yyyy-MM-dd") & Space(SpaceCount) & _
        "统计金额:" & ReportMoney & Space(SpaceCount) & _
        "打印日期:" & Date.Today.ToString("yyyy-MM-dd")

        ' {0} and {1} are placeholders that the grid replaces with the page number and page count
        ' when printing.
        FlexGrid.PrintParameters.Footer = Space(50) & "第{0}页共{1}页"

        ' The report heading is also passed as the print document name.
        FlexGrid.PrintGrid(ReportHead, CType(82, C1.Win.C1FlexGrid.PrintGridFlags))
    End Sub

    Private Sub BtnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExcel.Click
        ' Any error from the dialog or the save jumps to SaveFailed and shows its description.
        On Error GoTo SaveFailed
        If SaveFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim strExcelName As String = SaveFileDialog.FileName.Trim
            If strExcelName <> "" Then
                ' IncludeFixedCells exports the header row too, and the sheet name is fixed.
                FlexGrid.SaveExcel(strExcelName, "明细", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
            End If
        End If
        ' Without this exit, a successful save would fall through into the error message.
        Exit Sub
SaveFailed:
        MsgBox("出错了！ 错误描述：" & Err.Description, MsgBoxStyle.Critical, "未知错误")
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub FrmManageFinance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors while setting dates or running the first search are skipped silently, so the form
        ' still opens.
        On Error Resume Next
        DateLarge.Value = Today.Date
        ' The default range runs from two months before today to today, and the search below fills
        ' the totals at once.
        DateSmall.Value = Today.Date.AddMonths(-2)
        BtnFind_Click(sender, e)
    End Sub


End Class
