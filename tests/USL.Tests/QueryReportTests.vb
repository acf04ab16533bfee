Imports System.Data
Imports System.Reflection
Imports MELSALIN
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraEditors

''' <summary>查询 (八个查询窗体) 与统计报表: 数据由单据窗体录入，窗体从主窗体的菜单打开</summary>
<Collection("db")>
Public Class QueryReportTests

    ''' <summary>单据窗体、单位、查询窗体与菜单项: 采购、销售、采购退货、销售退货</summary>
    Public Shared ReadOnly Documents As New TheoryData(Of String, String, String, String, String) From {
        {"FrmWareIn", "CboProvide", "采购查询JToolStripMenuItem", "采购付款单查询SToolStripMenuItem", "FrmFindWareInPay"},
        {"FrmWareOut", "CboCustomer", "销售查询CToolStripMenuItem", "销售收款单查询KToolStripMenuItem", "FrmFindWareOutPay"},
        {"FrmWareInBack", "CboProvide", "采购退货查询UToolStripMenuItem", "采购退款单查询TToolStripMenuItem", "FrmFindWareInBackPay"},
        {"FrmWareOutBack", "CboCustomer", "销售退货查询VToolStripMenuItem", "销售退款单查询LToolStripMenuItem", "FrmFindWareOutBackPay"}}

    ''' <summary>
    ''' 录入一张单据 (两件商品 12.5 元，实付 10 元)，在单据查询中按单位和当天日期查到它，合计行与商品明细正确，
    ''' 右键修改打开单据窗体，查看显示单据；在付款/收款查询中查到它的实付款，修改打开原单据。
    ''' </summary>
    <Theory>
    <MemberData(NameOf(Documents))>
    Public Sub Find_ListsEnteredDocumentAndItsPayment(ByVal entryForm As String, ByVal partyBox As String, ByVal findMenu As String, ByVal payMenu As String, ByVal payForm As String)
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As Form = ShowMain()
                   Dim party As String = NewParty(partyBox)
                   Dim orderID As String = EnterDocument(entryForm, partyBox, party, Today)

                   Dim find As Form = OpenFromMenu(main, findMenu)
                   SetFilter(find, partyBox, party, Today)
                   UiRunner.Find(Of CheckBox)(find, "ChkID").Checked = True
                   UiRunner.Find(Of TextBox)(find, "TxtID").Text = orderID
                   UiRunner.Find(Of CheckBox)(find, "ChkEventMan").Checked = True
                   UiRunner.Find(Of TextBox)(find, "TxtEventMan").Text = "经手人甲"
                   UiRunner.Find(Of CheckBox)(find, "CheckBox1").Checked = True
                   UiRunner.Find(Of RadioButton)(find, "RadioYes").Checked = True
                   Click(find, "BtnFind")
                   Dim grid As C1FlexGrid = UiRunner.Find(Of C1FlexGrid)(find, "FlexGrid")
                   Assert.Equal(3, grid.Rows.Count)
                   Assert.Equal(orderID, grid(1, 1))
                   Assert.Equal("是", grid(1, 3))
                   Assert.Equal("25.00", grid(1, 6))
                   Assert.Equal("10.00", grid(1, 7))
                   Assert.Equal("合计", grid(2, 1))
                   Assert.Equal("25.00", grid(2, 6))
                   '合计行不能选中，选择回到最后一张单据
                   grid.Row = 2
                   Assert.Equal(1, grid.Row)
                   Dim wares As C1FlexGrid = UiRunner.Find(Of C1FlexGrid)(find, "FlexGridWare")
                   Assert.Equal(2, wares.Rows.Count)
                   Assert.Equal("2", wares(1, 7))

                   Click(find, "BtnPrintCurOrder")
                   Assert.Contains(orderID, PreviewText())
                   MenuItem(find, "查看单据LToolStripMenuItem").PerformClick()
                   Assert.Contains(orderID, PreviewText())
                   MenuItem(find, "修改单据EToolStripMenuItem").PerformClick()
                   Dim edit As Form = main.MdiChildren.Single(Function(f) f.GetType().Name = entryForm)
                   Assert.Equal(orderID, UiRunner.Find(Of TextBox)(edit, "TxtEventID").Text)
                   edit.Dispose()

                   Dim pays As Form = OpenFromMenu(main, payMenu)
                   Assert.Equal(payForm, pays.GetType().Name)
                   SetFilter(pays, partyBox, party, Today)
                   UiRunner.Find(Of CheckBox)(pays, "ChkEventMan").Checked = True
                   UiRunner.Find(Of TextBox)(pays, "TxtEventMan").Text = "经手人甲"
                   UiRunner.Find(Of CheckBox)(pays, "ChkPayType").Checked = True
                   UiRunner.Find(Of ComboBoxEdit)(pays, "CboPayType").Text = "现金"
                   Click(pays, "BtnFind")
                   Dim payGrid As C1FlexGrid = UiRunner.Find(Of C1FlexGrid)(pays, "FlexGrid")
                   Assert.Equal(3, payGrid.Rows.Count)
                   Assert.Equal("10.00", payGrid(1, 6))
                   Assert.Equal("10.00", payGrid(2, 6))
                   MenuItem(pays, "修改单据EToolStripMenuItem").PerformClick()
                   edit = main.MdiChildren.Single(Function(f) f.GetType().Name = entryForm)
                   Assert.Equal(orderID, UiRunner.Find(Of TextBox)(edit, "TxtEventID").Text)
               End Sub)
        Assert.Equal(New String() {"成功"}, ui.Captions.ToArray())
    End Sub

#Region "录入与界面操作"
    ''' <summary>主窗体的默认实例 (查询窗体把单据窗体放进它)</summary>
    Private Shared Function ShowMain() As Form
        Dim forms As Object = GetType(USL.FrmMain).Assembly.GetType("USL.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim main As Form = CType(forms.GetType().GetProperty("FrmMain").GetValue(forms), Form)
        main.Show()
        Return main
    End Function

    Private Shared Function OpenFromMenu(ByVal main As Form, ByVal item As String) As Form
        Dim before As Form() = main.MdiChildren
        MenuItem(main, item).PerformClick()
        Return main.MdiChildren.Except(before).Single()
    End Function

    Private Shared Function MenuItem(ByVal owner As Object, ByVal name As String) As ToolStripItem
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(owner), ToolStripItem)
    End Function

    Private Shared Sub Click(ByVal frm As Control, ByVal button As String)
        UiRunner.Find(Of Button)(frm, button).PerformClick()
    End Sub

    ''' <summary>勾选单位并选中它，勾选日期并把起止日期都设为 day</summary>
    Private Shared Sub SetFilter(ByVal find As Form, ByVal partyBox As String, ByVal party As String, ByVal day As Date)
        UiRunner.Find(Of CheckBox)(find, partyBox.Replace("Cbo", "Chk")).Checked = True
        UiRunner.Find(Of LookUpEdit)(find, partyBox).EditValue = party
        UiRunner.Find(Of CheckBox)(find, "ChkDate").Checked = True
        UiRunner.Find(Of DateTimePicker)(find, "DateSmall").Value = day
        UiRunner.Find(Of DateTimePicker)(find, "DateLarge").Value = day
    End Sub

    ''' <summary>新建一个供应商或客户 (余额 0)，返回编号</summary>
    Private Shared Function NewParty(ByVal partyBox As String) As String
        Dim name As String = "查询单位" & Now.Ticks
        If partyBox = "CboProvide" Then
            Dim bll As New BLL.Provide
            Dim id As String = bll.GetMaxId()
            bll.Add(New Model.Provide With {.ProvideID = id, .ProvideName = name})
            Return id
        End If
        Dim bllC As New BLL.Customer
        Dim idC As String = bllC.GetMaxId()
        bllC.Add(New Model.Customer With {.CustomerID = idC, .CustomerName = name})
        Return idC
    End Function

    ''' <summary>
    ''' 在单据窗体中选单位，从商品列表把一件单价 12.5 元的新商品添加两次，实付 10 元，日期 day，保存；返回单号
    ''' </summary>
    Private Shared Function EnterDocument(ByVal entryForm As String, ByVal partyBox As String, ByVal party As String, ByVal day As Date) As String
        Dim wareID As String = "Q" & Now.Ticks
        Dim ware As New Model.Ware With {.WareID = wareID, .WareName = "查询商品" & wareID, .Unit = "个", .Material = "", .Spec = "S1", .CatalogID = "0", .Price = 12.5D, .Remark = ""}
        Call New BLL.Ware().Add(ware)
        Dim frm As Form = CType(Activator.CreateInstance(GetType(USL.FrmMain).Assembly.GetType("USL." & entryForm)), Form)
        frm.Show()
        For Each chk As CheckBox In frm.Controls.Find("ChkPrintWareIn", True).Concat(frm.Controls.Find("ChkPrintPayMoney", True)).Concat(frm.Controls.Find("ChkPrintWareOut", True)).Concat(frm.Controls.Find("ChkPrintReceipt", True))
            chk.Checked = False
        Next
        UiRunner.Find(Of LookUpEdit)(frm, partyBox).EditValue = party
        UiRunner.Find(Of DateTimePicker)(frm, "DateEvent").Value = day
        Dim list As ListView = UiRunner.Find(Of ListView)(frm, "ListViewWare")
        list.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = wareID).Selected = True
        Dim add As ToolStripItem = MenuItem(frm, "ToolAdd")
        add.PerformClick()
        add.PerformClick()
        UiRunner.Find(Of TextBox)(frm, "TxtFactMoney").Text = "10"
        UiRunner.Find(Of Control)(frm, "TxtEventMan").Text = "经手人甲"
        UiRunner.Find(Of Control)(frm, "TxtPayMan").Text = "经手人甲"
        UiRunner.Find(Of Control)(frm, "TxtReceiptMan").Text = "经手人甲"
        UiRunner.Find(Of ComboBoxEdit)(frm, "CboPayType").Text = "现金"
        UiRunner.Find(Of RadioButton)(frm, "RadioYes").Checked = True
        Dim orderID As String = UiRunner.Find(Of TextBox)(frm, "TxtEventID").Text
        Click(frm, "BtnSave")
        Return orderID
    End Function

    ''' <summary>打开的报表预览窗口中各页的全部文字</summary>
    Private Shared Function PreviewText() As String
        Dim preview As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "PreviewForm")
        Dim pages As IEnumerable = CType(preview.GetType().GetField("pages", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(preview), IEnumerable)
        Return String.Join("|", pages.Cast(Of DevExpress.XtraReports.UI.ReportPage)().SelectMany(Function(p) p.Items).Select(Function(i) i.Text))
    End Function
#End Region
End Class
