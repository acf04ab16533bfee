''' <summary>
''' Lets the user pick a supplier and a date range, then previews a payables reconciliation report
''' for them. Load fills the supplier lookup and sets the default date range, and Find reads those
''' controls to set up the report.
''' </summary>
Public Class FrmShouldPayCheckAccount
    Inherits System.Windows.Forms.Form

    Private MyBllProvide As New MELSALIN.BLL.Provide

 
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        ' An empty display text means no supplier is chosen, so the method exits before EditValue
        ' is read.
        If CboProvide.Text = "" Then
            MsgBox("请先选择应付单位！", MsgBoxStyle.Exclamation, "警告")
            Exit Sub
        End If
        Dim MyReport As New RptCheckAccount
        MyReport.CorpID = CboProvide.EditValue.ToString
        MyReport.CorpName = CboProvide.Text.Trim
        MyReport.ReportType = RptCheckAccount.CheckType.ShouldPay
        MyReport.DateSmall = DateSmall.Value.Date
        ' Both bounds are taken with Date, so time-of-day is dropped.
        MyReport.DateLarge = DateLarge.Value.Date
        MyReport.ShowPreview()
    End Sub

 
    Private Sub FrmShouldPayCheckAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyDV As DataView
        MyDV = Me.MyBllProvide.GetAllList.Tables(0).DefaultView
        With Me.CboProvide.Properties
            .Columns.Clear()
            .DataSource = MyDV
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ProvideID", "供应商编号", 0))
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ProvideName", "供应商名称", 150))
            .DisplayMember = "ProvideName"
            ' EditValue therefore holds ProvideID, which Find passes to the report as CorpID.
            .ValueMember = "ProvideID"
            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With
        ' If today is the 15th, it adds -14 days, giving the 1st.
        Me.DateSmall.Value = Today.Date.AddDays(-Today.Day + 1) '默认本月第1天
        Me.DateLarge.Value = Today.Date
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
