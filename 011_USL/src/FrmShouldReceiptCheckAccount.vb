''' <summary>
''' Lets the user pick a customer and a date range, then previews a receivable reconciliation report
''' for that customer. Loading fills the customer lookup and defaults the range to the current month
''' so far; the find button checks that a customer is chosen and passes its ID, name, report type
''' and dates to the report.
''' </summary>
Public Class FrmShouldReceiptCheckAccount
    Dim MyBllCustomer As New MELSALIN.BLL.Customer

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        If CboCustomer.Text = "" Then
            MsgBox("请先选择应收单位！", MsgBoxStyle.Exclamation, "警告")
            Exit Sub
        End If
        Dim ExpCust As New RptCheckAccount
        ' EditValue holds the CustomerID value member, while Text holds the displayed
        ' CustomerName.
        ExpCust.CorpID = CboCustomer.EditValue.ToString
        ExpCust.CorpName = CboCustomer.Text.Trim
        ExpCust.ReportType = RptCheckAccount.CheckType.ShouldShould
        ' Only the date parts are passed, so both ends are whole days.
        ExpCust.DateSmall = DateSmall.Value.Date
        ExpCust.DateLarge = DateLarge.Value.Date
        ExpCust.ShowPreview()
    End Sub

    Private Sub FrmShouldPayCheckAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dvCust As DataView = MyBllCustomer.GetAllList.Tables(0).DefaultView
        With CboCustomer.Properties
            .Columns.Clear()
            .DataSource = dvCust
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerID", "客户编号", 0))
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerName", "客户名称", 150))
            .DisplayMember = "CustomerName"
            .ValueMember = "CustomerID"
            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With
        ' Gives day one of the current month: on the 17th it adds -16 days.
        DateSmall.Value = Today.Date.AddDays(-Today.Day + 1)
        DateLarge.Value = Today.Date
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
