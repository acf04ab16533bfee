' Shows a report of outgoing goods over a date range and lets the user print it. On load the range
' runs from the first of the current month to today. The find button loads the grouped rows for
' that range from the business layer into the grid and sums SumMoney into the total label. The
' print header reads the range and that label, so a search should come before printing.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI

Public Class FrmRptWareOut
    Private MyBllWareOutDetail As New MELSALIN.BLL.WareOutDetail()
    '刷新数据
    Private Sub RefreshWareDetail()
        Dim TotalMoney As Decimal = 0   '总金额
        Try
            Dim MyDataView As DataView = MyBllWareOutDetail.GetWareOutDetailReport(DateSmall.Value.Date, DateLarge.Value.Date).Tables(0).DefaultView
            ' Keeps only the header row, so a new search replaces earlier results instead of
            ' appending to them.
            FlexGridWare.Rows.Count = 1
            For Each MyDataRow As DataRowView In MyDataView
                ' SumMoney is converted to Decimal here, and any row that cannot be converted
                ' jumps to the Catch.
                TotalMoney += MyDataRow("SumMoney")
                ' The leading tab leaves the grid's first column empty, so the seven values fill
                ' the columns after it.
                Dim StrItem As String = ""
                StrItem &= vbTab & String.Format("{0}", MyDataRow("WareName").ToString().Trim())
                StrItem &= vbTab & String.Format("{0}", MyDataRow("SumWareMoney").ToString().Trim())
                StrItem &= vbTab & String.Format("{0}", MyDataRow("Spec").ToString().Trim())
                StrItem &= vbTab & String.Format("{0}", MyDataRow("Unit").ToString().Trim())
                StrItem &= vbTab & String.Format("{0}", MyDataRow("SumAmount").ToString().Trim())
                StrItem &= vbTab & String.Format("{0}", MyDataRow("AvgPrice").ToString().Trim())
                StrItem &= vbTab & String.Format("{0}", MyDataRow("SumMoney").ToString().Trim())
                FlexGridWare.AddItem(StrItem)
            Next
            LblSumMoney.Text = Format(TotalMoney, "0.0") & "元"
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
            LblSumMoney.Text = "0.0元"
        End Try
        ' Selects the first data row only when rows exist, which also covers the error path.
        If FlexGridWare.Rows.Count > 1 Then FlexGridWare.Row = 1
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Close()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        RefreshWareDetail()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Splits what remains of 31 characters evenly around the total, e.g. a 7-character label
        ' gives (31-7)\2 = 12 spaces on each side.
        Dim WidthIndex As Integer = (31 - LblSumMoney.Text.Length) \ 2
        FlexGridWare.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10, FontStyle.Regular)
        FlexGridWare.PrintParameters.Header = Space(60) & "销售统计表" & vbCrLf & vbCrLf & "截至日期:" & DateSmall.Value.ToString("yyyy-MM-dd 至 ") & DateLarge.Value.ToString("yyyy-MM-dd") & Space(WidthIndex) & "统计金额:" & LblSumMoney.Text & Space(WidthIndex) & "打印日期:" & Date.Today.ToString("yyyy-MM-dd")
        FlexGridWare.PrintParameters.Footer = Space(46) & "第{0}页共{1}页"
        FlexGridWare.PrintGrid(Me.Text, PrintGridFlags.FitToPage Or PrintGridFlags.ShowPreviewDialog)
    End Sub

    Private Sub FrmRptSell_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Going back Day-1 days gives the first of the month, e.g. the 15th minus 14 days is the
        ' 1st.
        Me.DateSmall.Value = Today.Date.AddDays(0 - Today.Day + 1)
        Me.DateLarge.Value = Today.Date
    End Sub
End Class
