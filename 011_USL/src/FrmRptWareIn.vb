' Shows a purchase summary for a date range in a flex grid and prints it. On load the range
' defaults to the current month so far. The find button fills the grid from the business-layer
' report and puts the money total in a label. The print button copies that label text into the
' page header, so a printout shows the total from the last query.
Imports C1.Win.C1FlexGrid

Public Class FrmRptWareIn

    Private MyBllWareInDetail As New MELSALIN.BLL.WareInDetail

    Private Sub RefreshWareDetail()
        Dim SumMoney As Decimal = 0
        Try

            Dim dv As DataView
            ' Only the date parts are passed, so any time of day is dropped.
            dv = MyBllWareInDetail.GetWareInDetailReport(DateSmall.Value.Date, DateLarge.Value.Date).Tables(0).DefaultView
            Dim drv As DataRowView
            ' Keeping one row leaves the header and clears the previous results.
            FlexGridWare.Rows.Count = 1
            For Each drv In dv
                SumMoney += drv("SumMoney")
                ' The leading tab leaves the first grid column empty, and the grid splits each
                ' field into its own column.
                Dim line As String = ""
                line &= vbTab & String.Format("{0}", drv("WareName").ToString.Trim())
                line &= vbTab & String.Format("{0}", drv("SumWareMoney").ToString.Trim())

                line &= vbTab & String.Format("{0}", drv("Spec").ToString.Trim())
                line &= vbTab & String.Format("{0}", drv("Unit").ToString.Trim())
                line &= vbTab & String.Format("{0}", drv("SumAmount").ToString.Trim())
                line &= vbTab & String.Format("{0}", drv("AvgPrice").ToString.Trim())
                line &= vbTab & String.Format("{0}", drv("SumMoney").ToString.Trim())
                FlexGridWare.AddItem(line)
            Next
            ' The total is shown with one decimal, while the error path below shows two.
            LblSumMoney.Text = Format(SumMoney, "0.0") & "元"
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "未知错误")
            LblSumMoney.Text = "0.00元"

        End Try
        ' The first data row is selected only when the query returned rows.
        If FlexGridWare.Rows.Count > 1 Then FlexGridWare.Row = 1
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Call RefreshWareDetail()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        ' The spacing is computed from the label's length, e.g. a 7-character total gives (31 - 7)
        ' \ 2 = 12 spaces on each side.
        Dim s As Integer = (93 \ 3 - LblSumMoney.Text.Length) \ 2
        FlexGridWare.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10, FontStyle.Regular)
        FlexGridWare.PrintParameters.Header = Space(60) & "采购统计表" & vbNewLine & vbNewLine & "截至日期:" & DateSmall.Value.ToString("yyyy-MM-dd 至 ") & _
                    DateLarge.Value.ToString("yyyy-MM-dd") & Space(s) & "统计金额:" & LblSumMoney.Text & Space(s) & "打印日期:" & Date.Today.ToString("yyyy-MM-dd")
        ' The grid fills {0} with the page number and {1} with the page count.
        FlexGridWare.PrintParameters.Footer = Space(46) & "第{0}页共{1}页"
        FlexGridWare.PrintGrid(Me.Text, PrintGridFlags.FitToPageWidth Or PrintGridFlags.ShowPrintDialog)

    End Sub

    Private Sub FrmRptWareIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Moves back to the first of the month, e.g. on the 15th it adds -14 days.
        DateSmall.Value = Today.Date.AddDays(-Today.Day + 1)
        DateLarge.Value = Today.Date
    End Sub

End Class
