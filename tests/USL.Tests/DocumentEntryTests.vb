Imports System.Reflection
Imports MELSALIN

''' <summary>
''' 采购开单、销售开单、采购退货单、销售退货单: 从主窗体的菜单打开，选往来单位，从商品列表和按编号添加商品，
''' 改数量、单价、金额，结算方式，保存，按单号再打开修改，打印单据和付款单。
''' </summary>
<Collection("db")>
Public Class DocumentEntryTests

    <Fact>
    Public Sub Purchase_NewSupplierAndLines_SavesMoneyNumbersStockAndPrints()
        ' Each NewWare call inserts a fresh ware straight through the BLL and returns its ID:
        ' price 2.5 for the first and 10 for the second.
        Dim a As String = NewWare("采购甲", 2.5D), b As String = NewWare("采购乙", 10D)
        ' The pay type name gets a Ticks suffix so each run creates a name not yet in the shared
        ' database. printed collects preview text inside the UI run for the asserts after it.
        Dim orderID As String = "", payType As String = "现金" & Now.Ticks, printed As New List(Of String)
        Dim ui As New UiRunner
        ' The Finally puts auto-stock back to False even when the run fails, because the setting
        ' is stored in the shared database and would change stock handling in later tests.
        Try
            ui.Run(Sub(r)
                       '单位信息设置: 勾选"采购、销售自动更新库存"并保存
                       Dim corp As New USL.FrmCorpInf
                       corp.Show()
                       ' Saving the settings form gives the first of the three success captions
                       ' checked after the run.
                       UiRunner.Find(Of CheckBox)(corp, "ChkUseAutoStock").Checked = True
                       UiRunner.Find(Of Button)(corp, "BtnSave").PerformClick()
                       Dim frm As USL.FrmWareIn = OpenFromMenu(Of USL.FrmWareIn)("进货单IToolStripMenuItem")
                       orderID = UiRunner.Find(Of TextBox)(frm, "TxtEventID").Text
                       ' Pressing 新建 on the supplier lookup and typing a name into TxtName makes a
                       ' new supplier with this order instead of picking an existing one, so its
                       ' payable starts from nothing.
                       PressButton(UiRunner.Find(Of Control)(frm, "CboProvide"), "新建")
                       UiRunner.Find(Of TextBox)(frm, "TxtName").Text = "新供应商" & Now.Ticks
                       AddFromList(frm, a)
                       ' Adding the same ware twice merges into one row of quantity 2: 2 × 2.5 =
                       ' 5.00 in amount column 8.
                       AddFromList(frm, a)
                       Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = UiRunner.Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(frm, "FlexGridWare")
                       Assert.Equal("5.00", grid(1, 8))
                       AddByCode(frm, b)
                       ' Column 6 is quantity: 4 × 2.5 = 10.00. With the second ware's single line
                       ' at 10, the order total becomes 20.00.
                       EditCell(grid, 1, 6, "4")
                       Assert.Equal("10.00", grid(1, 8))
                       Assert.Equal("20.00", UiRunner.Find(Of TextBox)(frm, "TxtShouldMoney").Text)
                       ' Creating the pay type through its dialog gives the second success
                       ' caption.
                       NewPayType(UiRunner.Find(Of Control)(frm, "CboPayType"), payType)
                       ' Paying 15 of 20 leaves 5 owed, which becomes the new supplier's payable
                       ' checked below.
                       UiRunner.Find(Of TextBox)(frm, "TxtFactMoney").Text = "15"
                       UiRunner.Find(Of CheckBox)(frm, "ChkPrintWareIn").Checked = True
                       UiRunner.Find(Of CheckBox)(frm, "ChkPrintPayMoney").Checked = True
                       UiRunner.Find(Of Button)(frm, "BtnSave").PerformClick()
                       ' A completed save closes the form, so a disposed form confirms the save
                       ' went through.
                       Assert.True(frm.IsDisposed)
                       ' The preview windows are read here, inside the run, while they are still
                       ' open.
                       printed.AddRange(PreviewTexts())
                   End Sub)
        Finally
            SetAutoStock(False)
        End Try

        ' The captions in order are: settings saved, pay type created, order saved.
        Assert.Equal(New String() {"成功", "成功", "成功"}, ui.Captions.ToArray()) '单位信息设置，新建结算方式，保存单据
        Dim head As Model.WareIn = New BLL.WareIn().GetModel(orderID)
        ' Nothing owed before, 20 bought and 15 paid gives 5.
        Assert.Equal(5D, New BLL.Provide().GetModel(head.ProvideID).ShouldPay)
        ' Two detail rows, not three, because the repeated add merged into one row.
        Assert.Equal(2, New BLL.WareInDetail().GetList("OrderID='" & orderID & "'").Tables(0).Rows.Count)
        ' False selects the purchase records; the return tests below pass True. The should-pay
        ' record holds the full 20.
        Assert.Equal(20D, New BLL.ProvideMoney().GetShouldPayModel(orderID, False).Money)
        Dim paid As Model.ProvideMoney = New BLL.ProvideMoney().GetFirstPayModel(orderID, False)
        Assert.Equal(15D, paid.Money)
        Assert.Equal(payType, paid.PayType)
        ' The parameter record stores both the last order number and the last payment number used.
        Assert.Equal(orderID, New BLL.Parameter().GetModel().WareInMaxID)
        Assert.Equal(paid.OrderID, New BLL.Parameter().GetModel().WareInPayMaxID)
        ' With auto-stock on, stock for the first ware equals its final quantity of 4. Stock is
        ' looked up by ware name, which NewWare keeps unique.
        Assert.Equal(4D, New BLL.StockWare().GetModelUniteField(New BLL.Ware().GetModel(a).WareName).ACount)
        '打印的采购单 (商品行、合计大写) 和付款单 (标题、下欠款)
        Assert.Contains(New BLL.Ware().GetModel(b).WareName, printed)
        ' 20.00 written in Chinese capital numerals on the printed order.
        Assert.Contains("贰拾元整", printed)
        Assert.Contains("采 购 付 款 单", printed)
        ' The payment slip shows the 5.00 still owed.
        Assert.Contains("￥5.00", printed)
    End Sub

    <Fact>
    Public Sub Sale_ExistingCustomer_SavesReceiptBalanceAndPrints()
        Dim a As String = NewWare("销售甲", 8D)
        ' An existing customer who already has 100 receivable.
        Dim customer As String = NewCustomer(100D)
        Dim orderID As String = ""
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim frm As USL.FrmWareOut = OpenFromMenu(Of USL.FrmWareOut)("销售单SToolStripMenuItem")
                   orderID = UiRunner.Find(Of TextBox)(frm, "TxtEventID").Text
                   ' An existing customer is chosen by typing its name into the lookup.
                   UiRunner.Find(Of Control)(frm, "CboCustomer").Text = New BLL.Customer().GetModel(customer).CustomerName
                   AddByCode(frm, a)
                   ' Two adds by code merge into quantity 2: 2 × 8 = 16.00.
                   AddByCode(frm, a)
                   Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = UiRunner.Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(frm, "FlexGridWare")
                   Assert.Equal("16.00", grid(1, 8))
                   ' Column 7 is unit price: 2 × 9 = 18.00.
                   EditCell(grid, 1, 7, "9")
                   Assert.Equal("18.00", UiRunner.Find(Of TextBox)(frm, "TxtShouldMoney").Text)
                   ' Receiving 6 of 18 raises the balance by 12, from 100 to 112.
                   UiRunner.Find(Of TextBox)(frm, "TxtFactMoney").Text = "6"
                   UiRunner.Find(Of CheckBox)(frm, "ChkPrintWareOut").Checked = True
                   UiRunner.Find(Of CheckBox)(frm, "ChkPrintReceipt").Checked = True
                   UiRunner.Find(Of Button)(frm, "BtnSave").PerformClick()
                   Assert.True(frm.IsDisposed)
                   Assert.Contains("商 品 销 售 单", PreviewTexts())
                   ' Both slips must be open at the same time, since each PreviewTexts call reads
                   ' every open preview window.
                   Assert.Contains("销 售 收 款 单", PreviewTexts())
               End Sub)

        ' Only the save reports success, because the customer and pay type already existed.
        Assert.Equal(New String() {"成功"}, ui.Captions.ToArray())
        Assert.Equal(112D, New BLL.Customer().GetModel(customer).ShouldReceipt)
        ' ComeAndGoShouldMoney keeps the customer's balance from before this sale, 100.00, not the
        ' 112 after it.
        Assert.Equal("100.00", New BLL.WareOut().GetModel(orderID).ComeAndGoShouldMoney)
        Assert.Equal(2D, CDec(New BLL.WareOutDetail().GetList("OrderID='" & orderID & "'").Tables(0).Rows(0)("Amount")))
        Assert.Equal(18D, New BLL.CustomerMoney().GetShouldReceiptModel(orderID, False).Money)
        Dim received As Model.CustomerMoney = New BLL.CustomerMoney().GetFirstReceiptModel(orderID, False)
        Assert.Equal(6D, received.Money)
        Assert.Equal(orderID, New BLL.Parameter().GetModel().WareOutMaxID)
        Assert.Equal(received.OrderID, New BLL.Parameter().GetModel().WareOutPayMaxID)
    End Sub

    ''' <summary>金额填在数量为 0 的行上不改单价；打印的销售单合计与大写保留到分</summary>
    <Fact>
    Public Sub Sale_AmountOnRowWithoutQuantity_KeepsPrice_PrintedTotalKeepsCents()
        ' A price of 9.03 has cents, so the printed capitals must carry the fen.
        Dim a As String = NewWare("销售丙", 9.03D), customer As String = NewCustomer(0D)
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim frm As USL.FrmWareOut = OpenFromMenu(Of USL.FrmWareOut)("销售单SToolStripMenuItem")
                   UiRunner.Find(Of Control)(frm, "CboCustomer").Text = New BLL.Customer().GetModel(customer).CustomerName
                   AddByCode(frm, a)
                   AddByCode(frm, a)
                   Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = UiRunner.Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(frm, "FlexGridWare")
                   ' The sequence is quantity 0, then amount 5 on that row, then quantity 2. The
                   ' result 2 × 9.03 = 18.06 shows the price was not recomputed from the amount.
                   EditCell(grid, 1, 6, "0")
                   EditCell(grid, 1, 8, "5")
                   EditCell(grid, 1, 6, "2")
                   Assert.Equal("18.06", grid(1, 8))
                   UiRunner.Find(Of TextBox)(frm, "TxtFactMoney").Text = "6"
                   UiRunner.Find(Of CheckBox)(frm, "ChkPrintWareOut").Checked = True
                   UiRunner.Find(Of Button)(frm, "BtnSave").PerformClick()
                   ' 18.06 in capital numerals, down to the 6 fen.
                   Assert.Contains("壹拾捌元零陆分", PreviewTexts())
               End Sub)
    End Sub

    <Fact>
    Public Sub PurchaseReturn_SavesRefundAndLowersSupplierBalance()
        Dim a As String = NewWare("退货甲", 5D)
        ' The supplier starts out owing 100; the ware costs 5.
        Dim supplier As String = NewSupplier(100D)
        Dim orderID As String = ""
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim frm As USL.FrmWareInBack = OpenFromMenu(Of USL.FrmWareInBack)("采购退单PToolStripMenuItem")
                   orderID = UiRunner.Find(Of TextBox)(frm, "TxtEventID").Text
                   UiRunner.Find(Of Control)(frm, "CboProvide").Text = New BLL.Provide().GetModel(supplier).ProvideName
                   ' Picking the supplier shows its current payable.
                   Assert.Equal("100.00", UiRunner.Find(Of Label)(frm, "LblShouldPayMoney").Text)
                   UiRunner.Find(Of Control)(frm, "CboProvide").Text = "" '清空供应商: 应付款也清空
                   Assert.Equal("", UiRunner.Find(Of Label)(frm, "LblShouldPayMoney").Text)
                   UiRunner.Find(Of Control)(frm, "CboProvide").Text = New BLL.Provide().GetModel(supplier).ProvideName
                   AddFromList(frm, a)
                   ' Two adds merge: 2 × 5 = 10.00. Quantity 3 below makes it 15.
                   AddFromList(frm, a)
                   Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = UiRunner.Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(frm, "FlexGridWare")
                   Assert.Equal("10.00", grid(1, 8))
                   EditCell(grid, 1, 6, "3")
                   ' A refund of 5 out of 15 lowers the payable by 10, from 100 to 90.
                   UiRunner.Find(Of TextBox)(frm, "TxtFactMoney").Text = "5"
                   UiRunner.Find(Of CheckBox)(frm, "ChkPrintWareIn").Checked = True
                   UiRunner.Find(Of CheckBox)(frm, "ChkPrintPayMoney").Checked = True
                   UiRunner.Find(Of Button)(frm, "BtnSave").PerformClick()
                   Assert.True(frm.IsDisposed)
                   Assert.Contains("采 购 退 货 单", PreviewTexts())
                   Assert.Contains("采 购 退 款 单", PreviewTexts())
               End Sub)

        Assert.Equal(New String() {"成功"}, ui.Captions.ToArray())
        Assert.Equal(90D, New BLL.Provide().GetModel(supplier).ShouldPay)
        ' True selects the return records for this order.
        Assert.Equal(15D, New BLL.ProvideMoney().GetShouldPayModel(orderID, True).Money)
        Dim refund As Model.ProvideMoney = New BLL.ProvideMoney().GetFirstPayModel(orderID, True)
        Assert.Equal(5D, refund.Money)
        Assert.Equal(orderID, New BLL.Parameter().GetModel().WareInBackMaxID)
        Assert.Equal(refund.OrderID, New BLL.Parameter().GetModel().WareInBackPayMaxID)
    End Sub

    <Fact>
    Public Sub SaleReturn_SavesRefundAndLowersCustomerBalance()
        Dim a As String = NewWare("退货乙", 4D)
        ' The customer starts with 50 receivable.
        Dim customer As String = NewCustomer(50D)
        Dim orderID As String = ""
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim frm As USL.FrmWareOutBack = OpenFromMenu(Of USL.FrmWareOutBack)("销售退单EToolStripMenuItem")
                   orderID = UiRunner.Find(Of TextBox)(frm, "TxtEventID").Text
                   Dim lookup As Control = UiRunner.Find(Of Control)(frm, "CboCustomer")
                   lookup.Text = New BLL.Customer().GetModel(customer).CustomerName
                   lookup.Text = "" '清空客户: 客户资料也清空
                   Assert.Equal("", UiRunner.Find(Of Label)(frm, "LblName").Text)
                   Assert.Equal("", UiRunner.Find(Of Label)(frm, "LblShouldPayMoney").Text)
                   lookup.Text = New BLL.Customer().GetModel(customer).CustomerName
                   Assert.Equal("50.00", UiRunner.Find(Of Label)(frm, "LblShouldPayMoney").Text)
                   AddByCode(frm, a)
                   AddByCode(frm, a)
                   Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = UiRunner.Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(frm, "FlexGridWare")
                   ' 2 × 4 = 8.00; typing 10 into amount column 8 sets the total to 10.00
                   ' directly.
                   Assert.Equal("8.00", grid(1, 8))
                   EditCell(grid, 1, 8, "10")
                   Assert.Equal("10.00", UiRunner.Find(Of TextBox)(frm, "TxtShouldMoney").Text)
                   ' A refund of 4 out of 10 lowers the receivable by 6, from 50 to 44.
                   UiRunner.Find(Of TextBox)(frm, "TxtFactMoney").Text = "4"
                   UiRunner.Find(Of CheckBox)(frm, "ChkPrintWareIn").Checked = True
                   UiRunner.Find(Of CheckBox)(frm, "ChkPrintPayMoney").Checked = True
                   UiRunner.Find(Of Button)(frm, "BtnSave").PerformClick()
                   Assert.True(frm.IsDisposed)
                   Assert.Contains("销 售 退 货 单", PreviewTexts())
                   Assert.Contains("销 售 退 款 单", PreviewTexts())
                   ' The refund slip's text quotes the order number.
                   Assert.Contains("销售退单""" & orderID & """的实退款", PreviewTexts())
               End Sub)

        Assert.Equal(New String() {"成功"}, ui.Captions.ToArray())
        Assert.Equal(44D, New BLL.Customer().GetModel(customer).ShouldReceipt)
        Assert.Equal(10D, New BLL.CustomerMoney().GetShouldReceiptModel(orderID, True).Money)
        Dim refund As Model.CustomerMoney = New BLL.CustomerMoney().GetFirstReceiptModel(orderID, True)
        Assert.Equal(4D, refund.Money)
        Assert.Equal(orderID, New BLL.Parameter().GetModel().WareOutBackMaxID)
        Assert.Equal(refund.OrderID, New BLL.Parameter().GetModel().WareOutBackPayMaxID)
    End Sub

    <Fact>
    Public Sub EditByNumber_Purchase_MovesBalanceByTheChangeOnlyAndKeepsItsRecords()
        Dim a As String = NewWare("修改甲", 10D)
        ' First save: one unit at 10 with 4 paid, so the payable goes from 100 to 106 before the
        ' edit.
        Dim supplier As String = NewSupplier(100D)
        Dim orderID As String = ""
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim frm As USL.FrmWareIn = OpenFromMenu(Of USL.FrmWareIn)("进货单IToolStripMenuItem")
                   orderID = UiRunner.Find(Of TextBox)(frm, "TxtEventID").Text
                   UiRunner.Find(Of Control)(frm, "CboProvide").Text = New BLL.Provide().GetModel(supplier).ProvideName
                   AddByCode(frm, a)
                   UiRunner.Find(Of TextBox)(frm, "TxtFactMoney").Text = "4"
                   UiRunner.Find(Of Button)(frm, "BtnSave").PerformClick()

                   ' Reopens the saved order through 修改单据 on the main form.
                   frm = EditByNumber(Of USL.FrmWareIn)(orderID)
                   Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = UiRunner.Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(frm, "FlexGridWare")
                   ' The header plus the single saved line.
                   Assert.Equal(2, grid.Rows.Count)
                   ' Quantity 3 makes the order 30.
                   EditCell(grid, 1, 6, "3")
                   UiRunner.Find(Of Button)(frm, "BtnSave").PerformClick()
                   Assert.True(frm.IsDisposed)
               End Sub)

        Assert.Equal(New String() {"成功", "成功"}, ui.Captions.ToArray())
        Assert.Equal(126D, New BLL.Provide().GetModel(supplier).ShouldPay) '100 + 30 - 4，不是 100 + 10 - 4 + 30 - 4
        ' There are still two money records under this order, the should-pay and the payment, so
        ' the edit replaced them rather than adding more.
        Assert.Equal(2, New BLL.ProvideMoney().GetList("ParentOrderID='" & orderID & "'").Tables(0).Rows.Count)
        Assert.Equal(30D, New BLL.ProvideMoney().GetShouldPayModel(orderID, False).Money)
        ' The balance stored with the order stays the one from before its first save, not 106.
        Assert.Equal("100.00", New BLL.WareIn().GetModel(orderID).ComeAndGoShouldMoney)
        ' Editing keeps the order number, so the last-used number does not move.
        Assert.Equal(orderID, New BLL.Parameter().GetModel().WareInMaxID)
    End Sub

    <Fact>
    Public Sub EditByNumber_SaleReturn_MovesBalanceByTheChangeOnly()
        Dim a As String = NewWare("修改乙", 10D)
        Dim customer As String = NewCustomer(100D)
        Dim orderID As String = ""
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim frm As USL.FrmWareOutBack = OpenFromMenu(Of USL.FrmWareOutBack)("销售退单EToolStripMenuItem")
                   orderID = UiRunner.Find(Of TextBox)(frm, "TxtEventID").Text
                   UiRunner.Find(Of Control)(frm, "CboCustomer").Text = New BLL.Customer().GetModel(customer).CustomerName
                   AddByCode(frm, a)
                   UiRunner.Find(Of TextBox)(frm, "TxtFactMoney").Text = "4"
                   UiRunner.Find(Of Button)(frm, "BtnSave").PerformClick()

                   frm = EditByNumber(Of USL.FrmWareOutBack)(orderID)
                   ' Quantity 3 turns the return from 10 into 30; the 4 refunded at the first save
                   ' stays.
                   EditCell(UiRunner.Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(frm, "FlexGridWare"), 1, 6, "3")
                   UiRunner.Find(Of Button)(frm, "BtnSave").PerformClick()
                   Assert.True(frm.IsDisposed)
               End Sub)

        Assert.Equal(New String() {"成功", "成功"}, ui.Captions.ToArray())
        Assert.Equal(74D, New BLL.Customer().GetModel(customer).ShouldReceipt) '100 - (30 - 4)
        Assert.Equal(30D, New BLL.CustomerMoney().GetShouldReceiptModel(orderID, True).Money)
        ' As with the purchase edit, there are still two money records after the edit.
        Assert.Equal(2, New BLL.CustomerMoney().GetList("ParentOrderID='" & orderID & "'").Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub TwoOpenPurchases_SecondSaveTakesTheNextNumber()
        Dim a As String = NewWare("重号", 1D)
        Dim supplier As String = NewSupplier(0D)
        Dim numbers As New List(Of String)
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   ' Both forms are opened before any save, so they propose the same number.
                   Dim forms As USL.FrmWareIn() = {OpenFromMenu(Of USL.FrmWareIn)("进货单IToolStripMenuItem"), OpenFromMenu(Of USL.FrmWareIn)("进货单IToolStripMenuItem")}
                   Assert.Equal(UiRunner.Find(Of TextBox)(forms(0), "TxtEventID").Text, UiRunner.Find(Of TextBox)(forms(1), "TxtEventID").Text)
                   For Each frm As USL.FrmWareIn In forms
                       UiRunner.Find(Of Control)(frm, "CboProvide").Text = New BLL.Provide().GetModel(supplier).ProvideName
                       AddByCode(frm, a)
                       Dim number As TextBox = UiRunner.Find(Of TextBox)(frm, "TxtEventID")
                       UiRunner.Find(Of Button)(frm, "BtnSave").PerformClick() '第二张: 单号已经存在，回答"是"自动改变单号
                       numbers.Add(number.Text)
                   Next
               End Sub)

        ' Success for the first save, then the number question for the second, then its success.
        Assert.Equal(New String() {"成功", "询问", "成功"}, ui.Captions.ToArray())
        ' Mid from position 3 skips the first two characters and compares the numeric rest: the
        ' second order got the first one's number plus 1.
        Assert.Equal(CLng(Mid(numbers(0), 3)) + 1, CLng(Mid(numbers(1), 3)))
        Assert.Equal(numbers(1), New BLL.Parameter().GetModel().WareInMaxID)
        ' The renumbered order still belongs to the supplier chosen on its form.
        Assert.Equal(supplier, New BLL.WareIn().GetModel(numbers(1)).ProvideID)
    End Sub

#Region "界面操作"
    ''' <summary>新商品 (商品信息里输入的)，返回编号</summary>
    Private Shared Function NewWare(ByVal name As String, ByVal price As Decimal) As String
        ' T plus the current Ticks gives a new ID on each call. Appending it to the name keeps
        ' names unique too, so tests sharing the database never meet each other's wares.
        Dim id As String = "T" & Now.Ticks
        Call New BLL.Ware().Add(New Model.Ware With {.WareID = id, .WareName = name & id, .Unit = "个", .Material = "", .Spec = "", .CatalogID = "0", .Price = price, .Remark = ""})
        Return id
    End Function

    ''' <summary>已有的供应商 (供应商信息里输入的)，期初应付款 shouldPay，返回编号</summary>
    Private Shared Function NewSupplier(ByVal shouldPay As Decimal) As String
        Dim bll As New BLL.Provide
        ' GetMaxId supplies the ID the new supplier is stored under; the customer helper below
        ' follows the same pattern with an opening receivable.
        Dim id As String = bll.GetMaxId()
        bll.Add(New Model.Provide With {.ProvideID = id, .ProvideName = "供应商" & id, .LinkMan = "", .Phone = "", .Fax = "", .Mobile = "", .Address = "", .Remark = "", .ShouldPay = shouldPay})
        Return id
    End Function

    ''' <summary>已有的客户 (客户信息里输入的)，期初应收款 shouldReceipt，返回编号</summary>
    Private Shared Function NewCustomer(ByVal shouldReceipt As Decimal) As String
        Dim bll As New BLL.Customer
        Dim id As String = bll.GetMaxId()
        bll.Add(New Model.Customer With {.CustomerID = id, .CustomerName = "客户" & id, .LinkMan = "", .Phone = "", .Fax = "", .Mobile = "", .Address = "", .Remark = "", .ShouldReceipt = shouldReceipt})
        Return id
    End Function

    ''' <summary>系统参数"自动更新库存"</summary>
    Private Shared Sub SetAutoStock(ByVal value As Boolean)
        ' Reads the whole parameter record and writes it back, so only UseAutoStock changes.
        Dim param As Model.Parameter = New BLL.Parameter().GetModel()
        param.UseAutoStock = value
        Call New BLL.Parameter().Update(param)
    End Sub

    ''' <summary>登录 (默认实例 FrmMain 打开)，在主窗体上单击菜单，返回打开的单据窗体</summary>
    Private Shared Function OpenFromMenu(Of T As Form)(ByVal menuName As String) As T
        Dim main As USL.FrmMain = UiRunner.Open(Of USL.FrmMain)()
        ' Logs in only when no main form is open yet. The password is read from the Users model,
        ' so it matches whatever the database holds.
        If main Is Nothing Then
            Dim login As New USL.FrmLoginForm
            login.Show()
            UiRunner.Find(Of TextBox)(login, "TxtPassword").Text = New BLL.Users().GetModel().UserPwd
            UiRunner.Find(Of Button)(login, "BtnOk").PerformClick()
            main = UiRunner.Open(Of USL.FrmMain)()
        End If
        MenuItem(main, menuName).PerformClick()
        ' Last picks the form just opened, since forms of the same type may already be MDI
        ' children, as in the two-purchase test.
        Return main.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>主窗体的"修改单据": 输入单据编号，确定，返回打开的单据窗体</summary>
    Private Shared Function EditByNumber(Of T As Form)(ByVal orderID As String) As T
        Dim main As USL.FrmMain = UiRunner.Open(Of USL.FrmMain)()
        ' The handler is armed before the click because the menu opens FrmEditOrder modally and
        ' the click does not return until it closes; the timer ticks inside that modal loop.
        WhenOpen(Of USL.FrmEditOrder)(Sub(dlg)
                                          UiRunner.Find(Of TextBox)(dlg, "TxtOrderID").Text = orderID
                                          UiRunner.Find(Of Button)(dlg, "BtnOk").PerformClick()
                                      End Sub)
        MenuItem(main, "修改单据EToolStripMenuItem").PerformClick()
        ' Single throws unless exactly one child of type T is not disposed.
        Return main.MdiChildren.OfType(Of T)().Single(Function(f) Not f.IsDisposed)
    End Function

    Private Shared Function MenuItem(ByVal owner As Control, ByVal name As String) As ToolStripItem
        ' Searches every ToolStrip in the control tree, dropdown items included, and throws if no
        ' item has that name.
        Return AllControls(owner).OfType(Of ToolStrip)().SelectMany(Function(s) Items(s.Items)).First(Function(i) i.Name = name)
    End Function

    Private Shared Function Items(ByVal list As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        ' Depth-first: each item comes before the items of its own dropdown.
        Return list.Cast(Of ToolStripItem)().SelectMany(Function(i) New ToolStripItem() {i}.Concat(If(TypeOf i Is ToolStripDropDownItem, Items(CType(i, ToolStripDropDownItem).DropDownItems), New ToolStripItem() {})))
    End Function

    Private Shared Function AllControls(ByVal owner As Control) As IEnumerable(Of Control)
        ' Recursive: each control comes before its own children.
        Return owner.Controls.Cast(Of Control)().SelectMany(Function(c) New Control() {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>单击编辑框右边标题为 caption 的按钮</summary>
    Private Shared Sub PressButton(ByVal editor As Control, ByVal caption As String)
        ' Properties.Buttons and Caption are reached late-bound through Object. The non-public
        ' PressButton is then invoked with the matching button, the same as a click.
        Dim button As Object = CType(CObj(editor).Properties.Buttons, IEnumerable).Cast(Of Object)().First(Function(b) b.Caption = caption)
        editor.GetType().GetMethod("PressButton", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(editor, New Object() {button})
    End Sub

    ''' <summary>在商品列表里选中商品，单击"添加"</summary>
    Private Shared Sub AddFromList(ByVal frm As Form, ByVal wareID As String)
        Dim list As ListView = UiRunner.Find(Of ListView)(frm, "ListViewWare")
        ' Clearing the selection first means only this ware is added; Single throws if the ID is
        ' missing or listed twice.
        list.SelectedItems.Clear()
        list.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = wareID).Selected = True
        MenuItem(frm, "ToolAdd").PerformClick()
    End Sub

    ''' <summary>在商品编号框里输入编号并回车</summary>
    Private Shared Sub AddByCode(ByVal frm As Form, ByVal wareID As String)
        Dim box As ToolStripTextBox = CType(MenuItem(frm, "ToolTxtID"), ToolStripTextBox)
        box.Text = wareID
        ' ChrW(13) is the Enter key, sent through the protected OnKeyPress of the inner TextBox.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box.TextBox, New Object() {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ''' <summary>单击表格的单元格，输入内容，结束编辑</summary>
    Private Shared Sub EditCell(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        ' CellBounds is called through reflection; clicking 3 pixels inside its top-left corner
        ' puts the point inside the cell.
        Dim cell As Object = grid.GetType().GetMethod("CellBounds", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, New Object() {row, col})
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, cell.X + 3, cell.Y + 3, 0)
        For Each handler As String In New String() {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, New Object() {e})
        Next
        ' The grid's inline editor is its child TextBox; Single expects exactly one.
        Dim editor As TextBox = grid.Controls.OfType(Of TextBox)().Single()
        Assert.True(editor.Visible, "单元格没有进入编辑")
        editor.Text = text
        ' Commits the text to the cell; the totals asserted after each EditCell depend on this
        ' commit.
        grid.FinishEditing()
    End Sub

    ''' <summary>在模式对话框 T 打开后对它做 action</summary>
    Private Shared Sub WhenOpen(Of T As Form)(ByVal action As Action(Of T))
        ' Polls every 200 ms until a T is open. Disposing the timer before the action means later
        ' ticks cannot run it again while it is still running.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim dlg As T = UiRunner.Open(Of T)()
                                   If dlg Is Nothing Then Exit Sub
                                   timer.Dispose()
                                   action(dlg)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>结算方式的"新建": 在 FrmPayType 里添加一个结算方式，保存，关闭，再选中它</summary>
    Private Shared Sub NewPayType(ByVal payType As Control, ByVal name As String)
        ' The dialog is driven by the timer while PressButton below waits for it to close.
        WhenOpen(Of USL.FrmPayType)(Sub(dlg)
                                        UiRunner.Find(Of Button)(dlg, "BtnAdd").PerformClick()
                                        UiRunner.Find(Of TextBox)(dlg, "TxtName").Text = name
                                        UiRunner.Find(Of Button)(dlg, "BtnSave").PerformClick()
                                        dlg.Close()
                                    End Sub)
        PressButton(payType, "新建")
        ' After the dialog closes, the new name must be among the editor's items before it is
        ' selected by text.
        Assert.Contains(name, CType(CObj(payType).Properties.Items, IEnumerable).Cast(Of Object)().Select(Function(o) o.ToString()))
        payType.Text = name
    End Sub

    ''' <summary>打开着的打印预览窗口里各页的文字</summary>
    Private Shared Function PreviewTexts() As List(Of String)
        Dim texts As New List(Of String)
        ' Preview windows are found by type name, and their private pages field is read through
        ' reflection. Each item's Text is trimmed so asserts can compare whole strings such as
        ' ￥5.00.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "PreviewForm")
            For Each page As Object In CType(f.GetType().GetField("pages", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), IEnumerable)
                For Each item As Object In page.Items
                    texts.Add(Trim(CStr(item.Text)))
                Next
            Next
        Next
        Return texts
    End Function
#End Region
End Class
