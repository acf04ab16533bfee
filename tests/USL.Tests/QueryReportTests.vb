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
    ''' 录入一张单据 (两件商品 12.5 元，实付 10 元)，在单据查询中用全部条件 (单号、单位、经手人、当天日期、已完成) 查到它，合计行与商品明细正确，
    ''' 右键修改打开单据窗体，查看显示单据；在付款/收款查询中 (单位、经手人、日期、结算方式) 查到它的实付款，查看显示付款单，修改打开原单据。
    ''' </summary>
    <Theory>
    <MemberData(NameOf(Documents))>
    Public Sub Find_ListsEnteredDocumentAndItsPayment(ByVal entryForm As String, ByVal partyBox As String, ByVal findMenu As String, ByVal payMenu As String, ByVal payForm As String)
        ' Documents supplies the entry form, party box, query menu, payment-query menu and
        ' payment-query form type, one purchase or sales kind per case.
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As Form = ShowMain()
                   ' A new party for each case means the party filter can match only this case's
                   ' document.
                   Dim party As String = NewParty(partyBox)
                   ' EnterDocument saves two units at 12.5, which gives a 25 total, and a payment
                   ' of 10.
                   Dim orderID As String = EnterDocument(entryForm, partyBox, party, Today)

                   Dim find As Form = OpenFromMenu(main, findMenu)
                   SetFilter(find, partyBox, party, Today)
                   ' Every filter is switched on, including CheckBox1 with RadioYes, so the
                   ' document must satisfy all of them at once.
                   UiRunner.Find(Of CheckBox)(find, "ChkID").Checked = True
                   UiRunner.Find(Of TextBox)(find, "TxtID").Text = orderID
                   UiRunner.Find(Of CheckBox)(find, "ChkEventMan").Checked = True
                   UiRunner.Find(Of TextBox)(find, "TxtEventMan").Text = "经手人甲"
                   UiRunner.Find(Of CheckBox)(find, "CheckBox1").Checked = True
                   UiRunner.Find(Of RadioButton)(find, "RadioYes").Checked = True
                   Click(find, "BtnFind")
                   Dim grid As C1FlexGrid = UiRunner.Find(Of C1FlexGrid)(find, "FlexGrid")
                   ' The grid has three rows: the header, the one document and the total row.
                   ' Cells are indexed as (row, column).
                   Assert.Equal(3, grid.Rows.Count)
                   Assert.Equal(orderID, grid(1, 1))
                   Assert.Equal("是", grid(1, 3))
                   ' Column 6 holds 25.00, which is 2 × 12.5, and column 7 holds the 10.00 paid.
                   ' The total row repeats 25.00.
                   Assert.Equal("25.00", grid(1, 6))
                   Assert.Equal("10.00", grid(1, 7))
                   Assert.Equal("合计", grid(2, 1))
                   Assert.Equal("25.00", grid(2, 6))
                   '合计行不能选中，选择回到最后一张单据
                   grid.Row = 2
                   Assert.Equal(1, grid.Row)
                   Dim wares As C1FlexGrid = UiRunner.Find(Of C1FlexGrid)(find, "FlexGridWare")
                   ' Adding the same ware twice gives one detail line with quantity "2" in column
                   ' 7, so the ware grid has the header and one row.
                   Assert.Equal(2, wares.Rows.Count)
                   Assert.Equal("2", wares(1, 7))

                   ' Both the print button and the view item must open a preview that contains the
                   ' order number.
                   Click(find, "BtnPrintCurOrder")
                   Assert.Contains(orderID, PreviewText())
                   MenuItem(find, "查看单据LToolStripMenuItem").PerformClick()
                   Assert.Contains(orderID, PreviewText())
                   MenuItem(find, "修改单据EToolStripMenuItem").PerformClick()
                   ' Editing opens the entry form as an MDI child of main, and Single requires
                   ' exactly one. Disposing it keeps the lookup after the payment edit to exactly
                   ' one as well.
                   Dim edit As Form = main.MdiChildren.Single(Function(f) f.GetType().Name = entryForm)
                   Assert.Equal(orderID, UiRunner.Find(Of TextBox)(edit, "TxtEventID").Text)
                   edit.Dispose()

                   Dim pays As Form = OpenFromMenu(main, payMenu)
                   ' The payment query opened by the menu must be the form type named in the case.
                   Assert.Equal(payForm, pays.GetType().Name)
                   SetFilter(pays, partyBox, party, Today)
                   UiRunner.Find(Of CheckBox)(pays, "ChkEventMan").Checked = True
                   UiRunner.Find(Of TextBox)(pays, "TxtEventMan").Text = "经手人甲"
                   UiRunner.Find(Of CheckBox)(pays, "ChkPayType").Checked = True
                   UiRunner.Find(Of ComboBoxEdit)(pays, "CboPayType").Text = "现金"
                   Click(pays, "BtnFind")
                   Dim payGrid As C1FlexGrid = UiRunner.Find(Of C1FlexGrid)(pays, "FlexGrid")
                   ' The header, the payment row and the total row all show the 10.00 paid.
                   Assert.Equal(3, payGrid.Rows.Count)
                   Assert.Equal("10.00", payGrid(1, 6))
                   Assert.Equal("10.00", payGrid(2, 6))
                   MenuItem(pays, "查看单据LToolStripMenuItem").PerformClick()
                   ' The number in column 1 of the payment row must appear in the slip's preview.
                   Assert.Contains(CStr(payGrid(1, 1)), PreviewText())
                   MenuItem(pays, "修改单据EToolStripMenuItem").PerformClick()
                   ' Editing from the payment query opens the original document, not the payment
                   ' slip.
                   edit = main.MdiChildren.Single(Function(f) f.GetType().Name = entryForm)
                   Assert.Equal(orderID, UiRunner.Find(Of TextBox)(edit, "TxtEventID").Text)
               End Sub)
        ' The whole run records exactly one caption, "成功".
        Assert.Equal(New String() {"成功"}, ui.Captions.ToArray())
    End Sub

    ''' <summary>单独开的付款/收款单 (没有原单据) 从查询中修改时在它自己的对话框中打开</summary>
    <Theory>
    <InlineData("FrmWareInPay", "CboProvide", "采购付款单查询SToolStripMenuItem")>
    <InlineData("FrmWareOutPay", "CboCustomer", "销售收款单查询KToolStripMenuItem")>
    <InlineData("FrmWareInBackPay", "CboProvide", "采购退款单查询TToolStripMenuItem")>
    <InlineData("FrmWareOutBackPay", "CboCustomer", "销售退款单查询LToolStripMenuItem")>
    Public Sub FindPay_EditsSlipInItsDialog(ByVal slipForm As String, ByVal partyBox As String, ByVal payMenu As String)
        Dim opened As String = Nothing
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As Form = ShowMain()
                   Dim party As String = NewParty(partyBox)
                   '菜单以模式对话框打开它
                   Dim slip As Form = CType(Activator.CreateInstance(GetType(USL.FrmMain).Assembly.GetType("USL." & slipForm)), Form)
                   slip.Show()
                   ' The print checkbox is cleared before saving, as EnterDocument does for its
                   ' forms.
                   UiRunner.Find(Of CheckBox)(slip, "ChkPrintPayMoney").Checked = False
                   UiRunner.Find(Of LookUpEdit)(slip, partyBox).EditValue = party
                   UiRunner.Find(Of TextBox)(slip, "TxtPayMoney").Text = "7"
                   ' The slip number is read before saving and used later as the query's ID
                   ' filter.
                   Dim slipID As String = UiRunner.Find(Of TextBox)(slip, "TxtID").Text
                   Click(slip, "BtnSave")

                   Dim pays As Form = OpenFromMenu(main, payMenu)
                   UiRunner.Find(Of CheckBox)(pays, "ChkID").Checked = True
                   UiRunner.Find(Of TextBox)(pays, "TxtID").Text = slipID
                   Click(pays, "BtnFind")
                   ' The first data row must show the 7 entered, formatted as "7.00".
                   Assert.Equal("7.00", UiRunner.Find(Of C1FlexGrid)(pays, "FlexGrid")(1, 6))
                   ' Editing opens the slip as a modal dialog that blocks PerformClick. This timer
                   ' finds it by type name and Modal, records its TxtID and closes it.
                   Dim t As New Timer With {.Interval = 100}
                   AddHandler t.Tick, Sub()
                                          Dim dlg As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.GetType().Name = slipForm)
                                          If dlg Is Nothing Then Exit Sub
                                          ' The timer is disposed on its first hit, so it handles
                                          ' only one dialog.
                                          t.Dispose()
                                          opened = UiRunner.Find(Of TextBox)(dlg, "TxtID").Text
                                          dlg.Close()
                                      End Sub
                   t.Start()
                   MenuItem(pays, "修改单据EToolStripMenuItem").PerformClick()
                   ' The edit dialog must have opened the same slip that was saved.
                   Assert.Equal(slipID, opened)
               End Sub)
    End Sub

    ''' <summary>采购/销售统计表: 日期范围内 (含末日) 的单据按商品汇总，范围外的不计</summary>
    <Theory>
    <InlineData("FrmWareIn", "CboProvide", "采购报表ToolStripMenuItem")>
    <InlineData("FrmWareOut", "CboCustomer", "销售报表FToolStripMenuItem")>
    Public Sub Rpt_SumsGoodsOfDocumentsInRange(ByVal entryForm As String, ByVal partyBox As String, ByVal menu As String)
        ' The range is from 30 days before the 31st up to the 31st. The document on the 31st tests
        ' that the end day is included, and the one on the next day that later days are left out.
        Dim day As New Date(2003, 5, 31)
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As Form = ShowMain()
                   Dim party As String = NewParty(partyBox)
                   EnterDocument(entryForm, partyBox, party, day)
                   EnterDocument(entryForm, partyBox, party, day.AddDays(1))
                   Dim rpt As Form = OpenFromMenu(main, menu)
                   UiRunner.Find(Of DateTimePicker)(rpt, "DateSmall").Value = day.AddDays(-30)
                   UiRunner.Find(Of DateTimePicker)(rpt, "DateLarge").Value = day
                   Click(rpt, "BtnFind")
                   Dim grid As C1FlexGrid = UiRunner.Find(Of C1FlexGrid)(rpt, "FlexGridWare")
                   ' Each EnterDocument call creates its own ware. One data row therefore means
                   ' the document on the next day was not counted.
                   Assert.Equal(2, grid.Rows.Count)
                   ' Columns 2 to 7 of the single ware row are joined: 25.0000, S1, 个, 2, 12.5000,
                   ' 25.0000.
                   Assert.Equal("25.0000|S1|个|2|12.5000|25.0000", String.Join("|", Enumerable.Range(2, 6).Select(Function(c) grid(1, c))))
                   Assert.Equal("25.0元", UiRunner.Find(Of Label)(rpt, "LblSumMoney").Text)
               End Sub)
    End Sub

    ''' <summary>收支统计: 八项金额按日期范围合计，单击一项列出它的明细</summary>
    <Fact>
    Public Sub MoneyReport_SumsEightKindsAndListsOne()
        Dim day As New Date(2003, 6, 30)
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As Form = ShowMain()
                   EnterDocument("FrmWareIn", "CboProvide", NewParty("CboProvide"), day)
                   ' The purchase owes 25 with 10 paid, and the sales return owes 25 with 4 paid,
                   ' all on the same day.
                   EnterDocument("FrmWareOutBack", "CboCustomer", NewParty("CboCustomer"), day, "4")
                   Dim rpt As Form = OpenFromMenu(main, "收支统计TToolStripMenuItem")
                   UiRunner.Find(Of DateTimePicker)(rpt, "DateSmall").Value = day
                   UiRunner.Find(Of DateTimePicker)(rpt, "DateLarge").Value = day
                   Click(rpt, "BtnFind")
                   Dim sums As String() = Enumerable.Range(1, 8).Select(Function(i) UiRunner.Find(Of ButtonEdit)(rpt, "ButtonEdit" & i).Text).ToArray()
                   ' These two documents alone account for the amounts: 25 and 10 in boxes 1 and
                   ' 2, 25 and 4 in boxes 7 and 8. Every other box is zero.
                   Assert.Equal({"25.0", "10.0", "0.0", "0.0", "0.0", "0.0", "25.0", "4.0"}, sums)
                   Dim first As ButtonEdit = UiRunner.Find(Of ButtonEdit)(rpt, "ButtonEdit1")
                   ' PressButton is non-public on ButtonEdit, so it is invoked by reflection with
                   ' the first button, as if the box's button were clicked.
                   first.GetType().GetMethod("PressButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(first, {first.Properties.Buttons(0)})
                   Dim grid As C1FlexGrid = UiRunner.Find(Of C1FlexGrid)(rpt, "FlexGrid")
                   ' The detail grid for box 1 lists the header and the purchase document at
                   ' 25.00.
                   Assert.Equal(2, grid.Rows.Count)
                   Assert.Equal("25.00", grid(1, 6))
               End Sub)
    End Sub

    ''' <summary>
    ''' 应付/应收报表: 单位的余额为两张单据未付的部分，明细列出全部应付与实付；"显示最近"只列出构成余额的最近几笔，
    ''' 打印明细的报表带着这几笔与合计
    ''' </summary>
    <Theory>
    <InlineData("FrmWareIn", "CboProvide", "应付报表OToolStripMenuItem")>
    <InlineData("FrmWareOut", "CboCustomer", "应收报表QToolStripMenuItem")>
    Public Sub Should_ListsBalanceAndRecentEntries(ByVal entryForm As String, ByVal partyBox As String, ByVal menu As String)
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As Form = ShowMain()
                   Dim party As String = NewParty(partyBox)
                   ' The first document is fully paid (25 of 25) and the second pays 10 of 25, so
                   ' the party's balance is 0 + 15 = 15.
                   EnterDocument(entryForm, partyBox, party, New Date(2003, 4, 1), "25")
                   Dim second As String = EnterDocument(entryForm, partyBox, party, New Date(2003, 4, 2))
                   Dim rpt As Form = OpenFromMenu(main, menu)
                   Dim grid As C1FlexGrid = UiRunner.Find(Of C1FlexGrid)(rpt, "FlexGrid")
                   ' The party's row is the one whose column 1 holds its ID. Single requires it to
                   ' appear exactly once.
                   Dim row As Integer = Enumerable.Range(1, grid.Rows.Count - 1).Single(Function(i) CStr(grid(i, 1)) = party)
                   Assert.Equal("15.00", grid(row, 9))
                   ' Selecting the party's row fills FlexGridHistory for that party.
                   grid.Row = row
                   '默认"显示最近": 只列出构成余额 15 的最近两笔 (第二张单据的应付 25 与实付 10)
                   Dim history As C1FlexGrid = UiRunner.Find(Of C1FlexGrid)(rpt, "FlexGridHistory")
                   Assert.Equal(4, history.Rows.Count)
                   Assert.Equal(second, history(1, 1))
                   Assert.Equal({"25.00", "10.00"}, {history(3, 7), history(3, 8)})
                   ' The printed history must carry the second document and its 25.00 and 10.00 as
                   ' adjacent cells.
                   MenuItem(rpt, "ToolPrintHistory").PerformClick()
                   Dim text As String = PreviewText()
                   Assert.Contains(second, text)
                   Assert.Contains("|25.00|10.00|", text)
                   UiRunner.Find(Of RadioButton)(rpt, "RadioAll").PerformClick()
                   ' With "all" chosen, both documents are listed and row 5 shows 50.00 owed (25 +
                   ' 25) and 35.00 paid (25 + 10).
                   Assert.Equal(6, history.Rows.Count)
                   Assert.Equal({"50.00", "35.00"}, {history(5, 7), history(5, 8)})
                   Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), party & ".xls")
                   ' The save-dialog answer is armed before the export click, because the dialog
                   ' blocks that click until it closes.
                   AnswerSave(file)
                   MenuItem(rpt, "ToolImportHistory").PerformClick()
                   ' The exported file is named after the party in the temp folder and is deleted
                   ' after the check.
                   Assert.Contains(second, IO.File.ReadAllText(file))
                   IO.File.Delete(file)
                   '时间段 (含末日) 只列出第一张单据的两笔
                   UiRunner.Find(Of DateTimePicker)(rpt, "DateSmall").Value = New Date(2003, 3, 1)
                   UiRunner.Find(Of DateTimePicker)(rpt, "DateLarge").Value = New Date(2003, 4, 1)
                   UiRunner.Find(Of RadioButton)(rpt, "RadioDate").PerformClick()
                   Assert.Equal(4, history.Rows.Count)
                   ' Only the fully paid first document falls in the range, so row 3 shows 25.00
                   ' owed and 25.00 paid.
                   Assert.Equal({"25.00", "25.00"}, {history(3, 7), history(3, 8)})
               End Sub)
    End Sub

    ''' <summary>对账单: 期初余额为单位现有余额 (含新建时的 100) 减去开始日起的往来，其后单据、付款、退货、退款逐笔增减到现有余额</summary>
    <Theory>
    <InlineData("FrmWareIn", "FrmWareInBack", "CboProvide", "FrmShouldPayCheckAccount")>
    <InlineData("FrmWareOut", "FrmWareOutBack", "CboCustomer", "FrmShouldReceiptCheckAccount")>
    Public Sub CheckAccount_RunsFromOpeningBalance(ByVal entryForm As String, ByVal returnForm As String, ByVal partyBox As String, ByVal checkForm As String)
        Dim day As New Date(2003, 7, 2)
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   ShowMain()
                   ' The party starts with a balance of 100.
                   Dim party As String = NewParty(partyBox, 100D)
                   ' The document on the day before adds 25 − 10 = 15, so the balance before the
                   ' range is 115.
                   EnterDocument(entryForm, partyBox, party, day.AddDays(-1))
                   Dim orderID As String = EnterDocument(entryForm, partyBox, party, day)
                   Dim returnID As String = EnterDocument(returnForm, partyBox, party, day, "4")
                   '菜单以模式对话框打开它
                   Dim frm As Form = CType(Activator.CreateInstance(GetType(USL.FrmMain).Assembly.GetType("USL." & checkForm)), Form)
                   frm.Show()
                   UiRunner.Find(Of LookUpEdit)(frm, partyBox).EditValue = party
                   UiRunner.Find(Of DateTimePicker)(frm, "DateSmall").Value = day
                   UiRunner.Find(Of DateTimePicker)(frm, "DateLarge").Value = day
                   Click(frm, "BtnFind")
                   Dim text As String = PreviewText()
                   Assert.Contains("之前余额|||115.0|", text)
                   Assert.Contains(orderID & "|", text)
                   ' On the day itself, the document raises the balance to 140 and its payment
                   ' brings it to 130.
                   Assert.Contains("|140.0|", text)
                   Assert.Contains("|130.0|", text)
                   '退货减少 25，退款增加 4
                   Assert.Contains(returnID & "|[查询商品", text)
                   ' The return takes 25 off, giving 105. The 4 refunded then adds back, giving
                   ' 109.
                   Assert.Contains("|25.0|105.0|", text)
                   Assert.Contains("|4.0||109.0|", text)
                   ' The stored balance is read from ShouldPay for a supplier or ShouldReceipt for
                   ' a customer. It must match the last figure on the statement.
                   Dim stored As Decimal = If(partyBox = "CboProvide", New BLL.Provide().GetModel(party).ShouldPay, New BLL.Customer().GetModel(party).ShouldReceipt)
                   Assert.Equal(109D, stored)
               End Sub)
    End Sub

#Region "录入与界面操作"
    ''' <summary>主窗体的默认实例 (查询窗体把单据窗体放进它)</summary>
    Private Shared Function ShowMain() As Form
        ' The default FrmMain instance is taken from the non-public My.MyProject.Forms by
        ' reflection and shown modelessly.
        Dim forms As Object = GetType(USL.FrmMain).Assembly.GetType("USL.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim main As Form = CType(forms.GetType().GetProperty("FrmMain").GetValue(forms), Form)
        main.Show()
        Return main
    End Function

    Private Shared Function OpenFromMenu(ByVal main As Form, ByVal item As String) As Form
        ' The children are recorded before the click, so Except leaves only the form the menu
        ' opened. Single requires exactly one new child.
        Dim before As Form() = main.MdiChildren
        MenuItem(main, item).PerformClick()
        Return main.MdiChildren.Except(before).Single()
    End Function

    Private Shared Function MenuItem(ByVal owner As Object, ByVal name As String) As ToolStripItem
        ' A designer item is read as a property on the form, public or not, and cast to
        ' ToolStripItem.
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(owner), ToolStripItem)
    End Function

    Private Shared Sub Click(ByVal frm As Control, ByVal button As String)
        UiRunner.Find(Of Button)(frm, button).PerformClick()
    End Sub

    ''' <summary>勾选单位并选中它，勾选日期并把起止日期都设为 day</summary>
    Private Shared Sub SetFilter(ByVal find As Form, ByVal partyBox As String, ByVal party As String, ByVal day As Date)
        ' The checkbox name comes from the box name. For example, CboProvide gives ChkProvide.
        UiRunner.Find(Of CheckBox)(find, partyBox.Replace("Cbo", "Chk")).Checked = True
        UiRunner.Find(Of LookUpEdit)(find, partyBox).EditValue = party
        UiRunner.Find(Of CheckBox)(find, "ChkDate").Checked = True
        UiRunner.Find(Of DateTimePicker)(find, "DateSmall").Value = day
        UiRunner.Find(Of DateTimePicker)(find, "DateLarge").Value = day
    End Sub

    ''' <summary>新建一个供应商或客户 (余额 balance)，返回编号</summary>
    Private Shared Function NewParty(ByVal partyBox As String, Optional ByVal balance As Decimal = 0) As String
        ' Only "CboProvide" creates a supplier; any other box name creates a customer. The tick
        ' suffix keeps the name unique.
        Dim name As String = "查询单位" & Now.Ticks
        If partyBox = "CboProvide" Then
            Dim bll As New BLL.Provide
            Dim id As String = bll.GetMaxId()
            bll.Add(New Model.Provide With {.ProvideID = id, .ProvideName = name, .ShouldPay = balance})
            Return id
        End If
        Dim bllC As New BLL.Customer
        Dim idC As String = bllC.GetMaxId()
        bllC.Add(New Model.Customer With {.CustomerID = idC, .CustomerName = name, .ShouldReceipt = balance})
        Return idC
    End Function

    ''' <summary>
    ''' 在单据窗体中选单位，从商品列表把一件单价 12.5 元的新商品添加两次，实付 10 元，日期 day，保存；返回单号
    ''' </summary>
    Private Shared Function EnterDocument(ByVal entryForm As String, ByVal partyBox As String, ByVal party As String, ByVal day As Date, Optional ByVal paid As String = "10") As String
        ' A new ware with a tick-based ID is created for each document, so documents never share a
        ' ware line.
        Dim wareID As String = "Q" & Now.Ticks
        Dim ware As New Model.Ware With {.WareID = wareID, .WareName = "查询商品" & wareID, .Unit = "个", .Material = "", .Spec = "S1", .CatalogID = "0", .Price = 12.5D, .Remark = ""}
        Call New BLL.Ware().Add(ware)
        Dim frm As Form = CType(Activator.CreateInstance(GetType(USL.FrmMain).Assembly.GetType("USL." & entryForm)), Form)
        frm.Show()
        ' Controls.Find searches every nested control. Each print checkbox name the form has is
        ' cleared, and names it lacks add nothing.
        For Each chk As CheckBox In frm.Controls.Find("ChkPrintWareIn", True).Concat(frm.Controls.Find("ChkPrintPayMoney", True)).Concat(frm.Controls.Find("ChkPrintWareOut", True)).Concat(frm.Controls.Find("ChkPrintReceipt", True))
            chk.Checked = False
        Next
        UiRunner.Find(Of LookUpEdit)(frm, partyBox).EditValue = party
        ' Every date picker the form has among these names is set to day, so the document and its
        ' payment share one date.
        For Each d As DateTimePicker In {"DateEvent", "DatePay", "DateReceipt", "DateBack"}.SelectMany(Function(n) frm.Controls.Find(n, True))
            d.Value = day
        Next
        Dim list As ListView = UiRunner.Find(Of ListView)(frm, "ListViewWare")
        ' The new ware is the single list item whose text is its ID. Clicking ToolAdd twice with
        ' it selected gives quantity 2, a total of 25.
        list.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = wareID).Selected = True
        Dim add As ToolStripItem = MenuItem(frm, "ToolAdd")
        add.PerformClick()
        add.PerformClick()
        ' paid defaults to "10". The three person fields are all set because different forms use
        ' different ones.
        UiRunner.Find(Of TextBox)(frm, "TxtFactMoney").Text = paid
        UiRunner.Find(Of Control)(frm, "TxtEventMan").Text = "经手人甲"
        UiRunner.Find(Of Control)(frm, "TxtPayMan").Text = "经手人甲"
        UiRunner.Find(Of Control)(frm, "TxtReceiptMan").Text = "经手人甲"
        UiRunner.Find(Of ComboBoxEdit)(frm, "CboPayType").Text = "现金"
        UiRunner.Find(Of RadioButton)(frm, "RadioYes").Checked = True
        ' The order number is read before saving and returned to the caller.
        Dim orderID As String = UiRunner.Find(Of TextBox)(frm, "TxtEventID").Text
        Click(frm, "BtnSave")
        Return orderID
    End Function

    ''' <summary>下一个保存文件对话框: 填入 path 并单击保存 (Mono 的对话框是一个普通窗体)</summary>
    Private Shared Sub AnswerSave(ByVal path As String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' The save dialog is taken to be the visible modal form that has an
                               ' AcceptButton. Its editable (DropDown) combo box receives the
                               ' path.
                               Dim dlg As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso f.AcceptButton IsNot Nothing)
                               If dlg Is Nothing Then Exit Sub
                               ' The timer is disposed on its first hit, so only the next save
                               ' dialog is answered.
                               t.Dispose()
                               AllControls(dlg).OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                               dlg.AcceptButton.PerformClick()
                           End Sub
        t.Start()
    End Sub

    Private Shared Function AllControls(ByVal owner As Control) As IEnumerable(Of Control)
        ' Controls are listed depth-first, each one followed by all of its descendants.
        Return owner.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>打开的报表预览窗口中各页的全部文字</summary>
    Private Shared Function PreviewText() As String
        ' The most recently opened PreviewForm is read through its private "pages" field. Item
        ' texts are joined with "|", which the assertions' "|…|" fragments rely on.
        Dim preview As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "PreviewForm")
        Dim pages As IEnumerable = CType(preview.GetType().GetField("pages", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(preview), IEnumerable)
        Return String.Join("|", pages.Cast(Of DevExpress.XtraReports.UI.ReportPage)().SelectMany(Function(p) p.Items).Select(Function(i) i.Text))
    End Function
#End Region
End Class
