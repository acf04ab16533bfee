Imports System.Data
Imports MELSALIN

''' <summary>商品信息、四种收付款单、按单据编号修改/查看单据 (都从主窗体的菜单打开)</summary>
<Collection("db")>
Public Class WareMoneyOrderTests

    <Fact>
    Public Sub Ware_CatalogAndGoods_AddEditMoveDelete()
        Dim ui As New UiRunner
        Dim idA, idB As String
        Dim wid As String = "W" & Now.Ticks
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   Tool(main, "商品信息WToolStripMenuItem").PerformClick()
                   Dim frm As USL.FrmWare = UiRunner.Open(Of USL.FrmWare)()
                   Dim tree As TreeView = Own(Of TreeView)(frm, "TreeWareCatalog")
                   Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = UiRunner.Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(frm, "FlexGrid")
                   tree.SelectedNode = tree.Nodes(0)
                   ' Adding a catalog shows an input box titled "类别名称". AnswerInput fills it and
                   ' presses OK. The new node becomes the selected node, and its Name is the
                   ' catalog ID checked against the database at the end.
                   Modal(Of Form)(Sub() Tool(frm, "Menu添加子类别").PerformClick(), AnswerInput("五金"), "类别名称")
                   Dim nodeA As TreeNode = tree.SelectedNode
                   idA = nodeA.Name
                   ' The sibling is added while nodeA is selected, so its parent must also be the
                   ' root node.
                   Modal(Of Form)(Sub() Tool(frm, "Menu添加兄弟类别").PerformClick(), AnswerInput("电料"), "类别名称")
                   Dim nodeB As TreeNode = tree.SelectedNode
                   idB = nodeB.Name
                   Assert.Same(tree.Nodes(0), nodeB.Parent)
                   '重命名: 编辑节点文字
                   Tool(frm, "Tool重命名").PerformClick()
                   ' Rename puts the tree into label editing. The edit box is the tree's only
                   ' TextBox child, and EndEdit(False) commits the typed text instead of
                   ' cancelling it.
                   tree.Controls.OfType(Of TextBox)().Single().Text = "电器"
                   nodeB.EndEdit(False)
                   tree.SelectedNode = nodeA

                   Own(Of Button)(frm, "BtnAdd").PerformClick()
                   Own(Of TextBox)(frm, "TxtID").Text = wid
                   Own(Of TextBox)(frm, "TxtName").Text = "螺丝"
                   Own(Of TextBox)(frm, "TxtUnit").Text = "盒"
                   Own(Of TextBox)(frm, "TxtPrice").Text = "2.5"
                   ' The type box is set through CatalogID so the ware belongs to catalog A, which
                   ' is also selected in the tree. Own is used because the type box contains
                   ' controls with the same names.
                   Own(Of USL.WareTypeComboBox)(frm, "CboWareType").CatalogID = idA
                   Own(Of Button)(frm, "BtnSave").PerformClick()
                   ' The grid has one fixed header row, so a count of 2 means one ware. Column 8
                   ' shows the price with two decimals, and column 2 shows the name.
                   Assert.Equal(2, grid.Rows.Count)
                   Assert.Equal("2.50", grid(1, 8))

                   Own(Of Button)(frm, "BtnEdit").PerformClick()
                   Own(Of TextBox)(frm, "TxtName").Text = "螺钉"
                   Own(Of Button)(frm, "BtnSave").PerformClick()
                   Assert.Equal("螺钉", grid(1, 2))

                   '类别下有商品时不能删除
                   Tool(frm, "Tool删除").PerformClick()
                   ' The delete was refused because catalog A still holds the ware, so nodeA is
                   ' still under the root.
                   Assert.Same(tree.Nodes(0), nodeA.Parent)

                   ' The move dialog gets catalog B and OK. The tree still selects catalog A, so
                   ' the grid drops to its header row. Reading the model back confirms the edited
                   ' name and the new catalog.
                   Modal(Of USL.FrmMoveWare)(Sub() Own(Of Button)(frm, "BtnMove").PerformClick(),
                                             Sub(dlg)
                                                 Own(Of USL.WareTypeComboBox)(dlg, "CboWareType").CatalogID = idB
                                                 Own(Of Button)(dlg, "OK_Button").PerformClick()
                                             End Sub)
                   Assert.Equal(1, grid.Rows.Count)
                   Dim moved As Model.Ware = New BLL.Ware().GetModel(wid)
                   Assert.Equal(New String() {"螺钉", idB}, New String() {moved.WareName, moved.CatalogID})
                   Tool(frm, "Tool删除").PerformClick()
                   ' Once catalog A is empty the delete succeeds and removes its node, so
                   ' nodeA.TreeView becomes Nothing.
                   Assert.Null(nodeA.TreeView)

                   tree.SelectedNode = nodeB
                   Assert.Equal("螺钉", grid(1, 2))
                   ' Selecting catalog B lists the moved ware. BtnDel removes it, leaving only the
                   ' header row.
                   Own(Of Button)(frm, "BtnDel").PerformClick()
                   Assert.Equal(1, grid.Rows.Count)
               End Sub)

        ' The eight answered boxes cover the saves, the confirmations and the one refused delete,
        ' in order. After Run the database must show catalog A gone, catalog B renamed and the
        ' ware deleted.
        Assert.Equal(New String() {"成功", "成功", "确认", "失败", "成功", "确认", "确认", "成功"}, ui.Captions.ToArray())
        Dim catalog As New BLL.WareCatalog
        Assert.Null(catalog.GetModel(idA))
        Assert.Equal("电器", catalog.GetModel(idB).CatalogName)
        Assert.False(New BLL.Ware().Exists(wid))
    End Sub

    <Fact>
    Public Sub Ware_ListExportedAndPrinted()
        Dim id As String = "E" & Now.Ticks
        ' The ware is added straight through BLL with price 3.5 in a new top-level catalog, so the
        ' export with the root node selected must contain it.
        Call New BLL.Ware().Add(New Model.Ware With {.WareID = id, .WareName = "导出的商品", .Unit = "个", .Material = "", .Spec = "", .CatalogID = NewCatalog(), .Price = 3.5D, .Remark = ""})
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), id & ".xls")
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   Tool(main, "商品信息WToolStripMenuItem").PerformClick()
                   Dim frm As USL.FrmWare = UiRunner.Open(Of USL.FrmWare)()
                   Dim tree As TreeView = Own(Of TreeView)(frm, "TreeWareCatalog")
                   tree.SelectedNode = tree.Nodes(0)
                   '另存为对话框 (Mono 的文件对话框): 输入文件名并保存
                   Modal(Of Form)(Sub() Tool(frm, "Tool导出").PerformClick(),
                                  Sub(dlg)
                                      ' In the save dialog the file name goes into the first
                                      ' ComboBox whose text is empty, and AcceptButton saves. The
                                      ' match function picks a form that has a ComboBox, because
                                      ' Modal(Of Form) would otherwise accept any visible form,
                                      ' such as the main form.
                                      dlg.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "").Text = file
                                      dlg.AcceptButton.PerformClick()
                                  End Sub, Nothing, Function(f) f.Controls.OfType(Of ComboBox)().Any())
                   '直接打印到默认打印机; 没有安装打印机时 PrintDocument 报告没有打印机
                   If Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
                       Assert.Throws(Of Drawing.Printing.InvalidPrinterException)(Sub() Tool(frm, "Tool打印").PerformClick())
                   Else
                       Tool(frm, "Tool打印").PerformClick()
                   End If
               End Sub)

        Assert.Empty(ui.Captions)
        ' The export is read as plain text. It must contain the column header, the ware name and
        ' the price formatted as "3.50".
        Dim xml As String = IO.File.ReadAllText(file)
        Assert.Contains("商品编号", xml)
        Assert.Contains("导出的商品", xml)
        Assert.Contains("3.50", xml)
    End Sub

    <Theory>
    <InlineData("进货付款单JToolStripMenuItem", "FrmWareInPay", True, 1, 0, 70)>
    <InlineData("采购退款单CToolStripMenuItem", "FrmWareInBackPay", True, 3, 1, 130)>
    <InlineData("销售收款单XToolStripMenuItem", "FrmWareOutPay", False, 1, 2, 70)>
    <InlineData("销售退款单ToolStripMenuItem", "FrmWareOutBackPay", False, 3, 3, 130)>
    Public Sub MoneySlip_Saved_ChangesBalanceAndPrints(ByVal menu As String, ByVal form As String, ByVal supplier As Boolean, ByVal orderType As Integer, ByVal slip As Integer, ByVal balance As Integer)
        ' Each row opens a slip for a party whose opening balance is 100 and pays 30. Pay slips
        ' bring the balance to 100 - 30 = 70, and refund slips bring it to 100 + 30 = 130.
        ' orderType is the stored type, and slip is the report enum value used for printing.
        Dim party As String = NewParty(supplier, 100D)
        Dim number As String = Nothing
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   ' The slip opens modally and is matched by type name because the main form is
                   ' also open. Choosing the party shows its balance as "100.00". The number is
                   ' read from TxtID before saving.
                   Modal(Of Form)(Sub() Tool(main, menu).PerformClick(),
                                  Sub(f)
                                      Own(Of DevExpress.XtraEditors.LookUpEdit)(f, If(supplier, "CboProvide", "CboCustomer")).EditValue = party
                                      Assert.Equal("100.00", Own(Of Label)(f, "LblShouldPayMoney").Text)
                                      number = Own(Of TextBox)(f, "TxtID").Text
                                      Own(Of TextBox)(f, "TxtPayMoney").Text = "30"
                                      Own(Of CheckBox)(f, "ChkPrintPayMoney").Checked = True
                                      Own(Of Button)(f, "BtnSave").PerformClick()
                                  End Sub, Nothing, Function(f) f.GetType().Name = form)
                   ' With ChkPrintPayMoney checked, saving must leave a preview form open.
                   Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) f.GetType().Name = "PreviewForm")
               End Sub)

        Assert.Equal(New String() {"成功"}, ui.Captions.ToArray())
        Assert.Equal(CDec(balance), PartyBalance(supplier, party))
        ' Both money models are used late-bound through Object so the same checks serve suppliers
        ' and customers. ComeAndGoShouldMoney must hold the balance from before the slip,
        ' "100.00".
        Dim money As Object = If(supplier, CObj(New BLL.ProvideMoney().GetModel(number)), New BLL.CustomerMoney().GetModel(number))
        Assert.Equal(orderType, CInt(money.OrderType))
        Assert.Equal(30D, CDec(money.Money))
        Assert.Equal("100.00", CStr(money.ComeAndGoShouldMoney))
        '打印的收付款单
        Dim texts As List(Of String) = ReportTexts(New USL.RptMoneyInOut With {.OrderID = number, .OrderType = CType(slip, USL.RptMoneyInOut.OrderPayTypeEnum)})
        Assert.Contains(number, texts)
        Assert.Contains("￥30.00", texts)
    End Sub

    <Theory>
    <InlineData("CK", "FrmWareIn")>
    <InlineData("CT", "FrmWareInBack")>
    <InlineData("XK", "FrmWareOut")>
    <InlineData("XT", "FrmWareOutBack")>
    <InlineData("CF", "FrmWareInPay")>
    <InlineData("CB", "FrmWareInBackPay")>
    <InlineData("XF", "FrmWareOutPay")>
    <InlineData("XB", "FrmWareOutBackPay")>
    <InlineData("CF", "FrmWareIn", "CK")>
    <InlineData("CB", "FrmWareInBack", "CT")>
    <InlineData("XF", "FrmWareOut", "XK")>
    <InlineData("XB", "FrmWareOutBack", "XT")>
    Public Sub Order_ByNumber_IsPrintedAndOpenedForEdit(ByVal prefix As String, ByVal form As String, Optional ByVal parentPrefix As String = "")
        '与单据一起记下的收付款打开的是它的单据
        Dim parent As String = If(parentPrefix = "", "", NewOrder(parentPrefix))
        ' For the four rows with a parentPrefix, the slip is stored with the parent order's
        ' number. Editing it must open that order, so the displayed number must be the parent's.
        Dim number As String = NewOrder(prefix, parent)
        Dim shown As String = Nothing
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   ' Looking the document up by number must open a preview for every prefix.
                   Modal(Of USL.FrmPrintOrder)(Sub() Tool(main, "查看单据LToolStripMenuItem").PerformClick(),
                                               Sub(f)
                                                   Own(Of TextBox)(f, "TxtOrderID").Text = number
                                                   Own(Of Button)(f, "BtnOk").PerformClick()
                                               End Sub)
                   Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) f.GetType().Name = "PreviewForm")
                   '小写的单据号也按前缀打开; 收付款单是模式对话框，单据是主窗体中的子窗体
                   Dim read As Action(Of Form) = Sub(f) shown = Own(Of TextBox)(f, If(f.GetType().Name.EndsWith("Pay"), "TxtID", "TxtEventID")).Text
                   Modal(Of USL.FrmEditOrder)(Sub() Tool(main, "修改单据EToolStripMenuItem").PerformClick(),
                                              Sub(f)
                                                  Own(Of TextBox)(f, "TxtOrderID").Text = number.ToLower()
                                                  ' The lower-case number must still be routed by its
                                                  ' prefix. Slips open modally; matching on Modal
                                                  ' keeps an order form of the same type from being
                                                  ' taken. For order forms no modal form appears, the
                                                  ' timer never fires and shown stays Nothing. The
                                                  ' order is then read from the main form's MDI
                                                  ' children.
                                                  Modal(Of Form)(Sub() Own(Of Button)(f, "BtnOk").PerformClick(),
                                                                 Sub(pay)
                                                                     read(pay)
                                                                     pay.Close()
                                                                 End Sub, Nothing, Function(x) x.GetType().Name = form AndAlso x.Modal)
                                              End Sub)
                   If shown Is Nothing Then read(main.MdiChildren.Single(Function(x) x.GetType().Name = form))
               End Sub)

        Assert.Empty(ui.Captions)
        Assert.Equal(If(parent = "", number, parent), shown)
    End Sub

    <Theory>
    <InlineData("进货付款单JToolStripMenuItem", "FrmWareInPay", True, 350)>
    <InlineData("采购退款单CToolStripMenuItem", "FrmWareInBackPay", True, 650)>
    <InlineData("销售收款单XToolStripMenuItem", "FrmWareOutPay", False, 350)>
    <InlineData("销售退款单ToolStripMenuItem", "FrmWareOutBackPay", False, 650)>
    Public Sub MoneySlip_EditedByNumber_ChangesBalanceByTheDifference(ByVal menu As String, ByVal form As String, ByVal supplier As Boolean, ByVal balance As Integer)
        ' The slip is saved with 120 and then edited to 150 on an opening balance of 500. Only the
        ' difference of 30 may be applied, giving 500 - 150 = 350 for pay slips and 500 + 150 =
        ' 650 for refunds. Applying both amounts would give 500 - 120 - 150 = 230.
        Dim party As String = NewParty(supplier, 500D)
        Dim number As String = Nothing
        Dim box As String = If(supplier, "CboProvide", "CboCustomer")
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   Modal(Of Form)(Sub() Tool(main, menu).PerformClick(),
                                  Sub(f)
                                      Own(Of DevExpress.XtraEditors.LookUpEdit)(f, box).EditValue = party
                                      number = Own(Of TextBox)(f, "TxtID").Text
                                      Own(Of TextBox)(f, "TxtPayMoney").Text = "120"
                                      Own(Of Button)(f, "BtnSave").PerformClick()
                                  End Sub, Nothing, Function(f) f.GetType().Name = form)
                   '120 改为 150: 余额只按差额 30 变动
                   Modal(Of USL.FrmEditOrder)(Sub() Tool(main, "修改单据EToolStripMenuItem").PerformClick(),
                                              Sub(f)
                                                  Own(Of TextBox)(f, "TxtOrderID").Text = number
                                                  Modal(Of Form)(Sub() Own(Of Button)(f, "BtnOk").PerformClick(),
                                                                 Sub(pay)
                                                                     ' The edit form shows the stored amount with four
                                                                     ' decimals.
                                                                     Assert.Equal("120.0000", Own(Of TextBox)(pay, "TxtPayMoney").Text)
                                                                     Own(Of TextBox)(pay, "TxtPayMoney").Text = "150"
                                                                     Own(Of Button)(pay, "BtnSave").PerformClick()
                                                                 End Sub, Nothing, Function(x) x.GetType().Name = form)
                                              End Sub)
               End Sub)

        Assert.Equal(New String() {"成功", "成功"}, ui.Captions.ToArray())
        Assert.Equal(CDec(balance), PartyBalance(supplier, party))
        Dim money As Object = If(supplier, CObj(New BLL.ProvideMoney().GetModel(number)), New BLL.CustomerMoney().GetModel(number))
        Assert.Equal(150D, CDec(money.Money))
        ' After the edit, ComeAndGoShouldMoney must still be the balance from before the slip was
        ' first saved.
        Assert.Equal("500.00", CStr(money.ComeAndGoShouldMoney))
    End Sub

    <Fact>
    Public Sub DocumentNumber_NextDay_RestartsAt001ThenCountsUp()
        Dim bll As New BLL.Parameter
        Dim param As Model.Parameter = bll.GetModel()
        ' The stored last pay-slip number is set to yesterday's date with sequence 007. The next
        ' number must therefore restart at 001 under today's date instead of continuing at 008.
        param.WareInPayMaxID = "CF" & Now.AddDays(-1).ToString("yyyyMMdd") & "007"
        bll.Update(param)
        Dim party As String = NewParty(True, 0D)
        Dim numbers As New List(Of String)
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   For k As Integer = 1 To 2
                       ' Each slip's number is read from TxtID as soon as the form opens, before
                       ' saving. The second number must follow the first.
                       Modal(Of USL.FrmWareInPay)(Sub() Tool(main, "进货付款单JToolStripMenuItem").PerformClick(),
                                                  Sub(f)
                                                      numbers.Add(Own(Of TextBox)(f, "TxtID").Text)
                                                      Own(Of DevExpress.XtraEditors.LookUpEdit)(f, "CboProvide").EditValue = party
                                                      Own(Of Button)(f, "BtnSave").PerformClick()
                                                  End Sub)
                   Next
               End Sub)

        Dim first As String = "CF" & Now.ToString("yyyyMMdd")
        Assert.Equal(New String() {first & "001", first & "002"}, numbers.ToArray())
        ' The parameter must store the last number issued.
        Assert.Equal(first & "002", bll.GetModel().WareInPayMaxID)
    End Sub

    <Fact>
    Public Sub PrintOrder_UnknownPrefix_TellsNotFound()
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   Modal(Of USL.FrmPrintOrder)(Sub() Tool(main, "查看单据LToolStripMenuItem").PerformClick(),
                                               Sub(f)
                                                   ' ZZ is not a known prefix, so the dialog must warn
                                                   ' once and stay open. The test then closes it so the
                                                   ' modal call returns.
                                                   Own(Of TextBox)(f, "TxtOrderID").Text = "ZZ20260101001"
                                                   Own(Of Button)(f, "BtnOk").PerformClick()
                                                   Assert.True(f.Visible)
                                                   f.Close()
                                               End Sub)
               End Sub)

        Assert.Equal(New String() {"警告"}, ui.Captions.ToArray())
    End Sub

    <Fact>
    Public Sub NewWare_FromPurchaseDocument_AddsLineAndGoods()
        Dim catalog As String = NewCatalog()
        Dim id As String = "N" & Now.Ticks
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   Tool(main, "进货单IToolStripMenuItem").PerformClick()
                   Dim frm As USL.FrmWareIn = UiRunner.Open(Of USL.FrmWareIn)()
                   ' The new-ware dialog opens from the purchase document. With ChkAdd checked,
                   ' saving must also add the ware as a line.
                   Modal(Of USL.FrmNewWare)(Sub() Tool(frm, "Tool新建").PerformClick(),
                                            Sub(f)
                                                Own(Of TextBox)(f, "TxtID").Text = id
                                                Own(Of TextBox)(f, "TxtName").Text = "扳手"
                                                Own(Of TextBox)(f, "TxtPrice").Text = "12"
                                                Own(Of USL.WareTypeComboBox)(f, "CboWareType").CatalogID = catalog
                                                Own(Of CheckBox)(f, "ChkAdd").Checked = True
                                                Own(Of Button)(f, "OK_Button").PerformClick()
                                            End Sub)
                   Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = UiRunner.Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(frm, "FlexGridWare")
                   ' Row 1 must show the ID, the name, a quantity of 1 and the price formatted as
                   ' "12.00" in columns 1, 2, 6 and 7. The stored ware must belong to the chosen
                   ' catalog.
                   Assert.Equal(New Object() {id, "扳手", "1", "12.00"}, New Object() {grid(1, 1), grid(1, 2), grid(1, 6), grid(1, 7)})
               End Sub)

        Assert.Empty(ui.Captions)
        Assert.Equal(catalog, New BLL.Ware().GetModel(id).CatalogID)
    End Sub

#Region "帮助"

    ''' <summary>新建一个顶层商品类别，返回编号</summary>
    Private Shared Function NewCatalog() As String
        Dim bll As New BLL.WareCatalog
        ' The ID from GetMaxID is used as the new key and as part of the name, and ParentID "0"
        ' places the catalog at the top level.
        Dim id As String = bll.GetMaxID()
        bll.Add(New Model.WareCatalog With {.CatalogID = id, .CatalogName = "类别" & id, .ParentID = "0"})
        Return id
    End Function

    ''' <summary>新建一张单据 (前缀 CK/CT/XK/XT) 或收付款单 (CF/CB/XF/XB, parent: 它所属的单据号)，返回单据号</summary>
    Private Shared Function NewOrder(ByVal prefix As String, Optional ByVal parent As String = "") As String
        ' A first letter of C selects the supplier side. Each document gets its own new party with
        ' a zero balance.
        Dim supplier As Boolean = prefix.StartsWith("C")
        Dim party As String = NewParty(supplier, 0D)
        ' The number is the prefix plus the tick count from its eighth digit on. An 18-digit tick
        ' count leaves 11 digits, so "CK" plus 11 digits gives 13 characters.
        Dim number As String = prefix & Now.Ticks.ToString().Substring(7)
        Dim order As Object
        Select Case prefix
            Case "CK" : order = New Model.WareIn
            Case "CT" : order = New Model.WareInBack
            Case "XK" : order = New Model.WareOut
            Case "XT" : order = New Model.WareOutBack
            Case Else
                ' Slips take their ID from GetMaxID. F prefixes get order type 1 and B prefixes
                ' get 3, matching the MoneySlip theory rows. A slip stores the parent number, and
                ' an empty parent means a stand-alone slip.
                order = If(supplier, CObj(New Model.ProvideMoney With {.ID = New BLL.ProvideMoney().GetMaxID(), .ProvideID = party}),
                                     New Model.CustomerMoney With {.ID = New BLL.CustomerMoney().GetMaxID(), .CustomerID = party})
                order.OrderType = If(prefix.EndsWith("F"), 1, 3)
                order.ParentOrderID = parent
                order.Money = 40D
        End Select
        ' order is late-bound, so these members are set once for all eight model types. Each
        ' member must exist on whichever model was created, or the call fails at run time.
        order.OrderID = number
        order.MoneyDate = Today
        order.PayMoneyMan = "" : order.ReceiptMoneyMan = "" : order.PayType = "" : order.PayTicketID = "" : order.Remark = ""
        order.ComeAndGoShouldMoney = "0.00"
        ' Orders also get the party, a date, an empty maker and an amount of 40.
        If prefix.EndsWith("K") OrElse prefix.EndsWith("T") Then
            If supplier Then order.ProvideID = party Else order.CustomerID = party
            order.OrderDate = Today
            order.OrderMan = ""
            order.ShouldMoney = 40D
        End If
        ' This Select dispatches to the matching BLL class. Any prefix not listed falls through to
        ' CustomerMoney.
        Select Case prefix
            Case "CK" : Call New BLL.WareIn().Add(order)
            Case "CT" : Call New BLL.WareInBack().Add(order)
            Case "XK" : Call New BLL.WareOut().Add(order)
            Case "XT" : Call New BLL.WareOutBack().Add(order)
            Case "CF", "CB" : Call New BLL.ProvideMoney().Add(order)
            Case Else : Call New BLL.CustomerMoney().Add(order)
        End Select
        Return number
    End Function

    ''' <summary>新建一个供应商或客户 (期初余额 balance)，返回编号</summary>
    Private Shared Function NewParty(ByVal supplier As Boolean, ByVal balance As Decimal) As String
        ' Ticks keep the name unique. The key comes from GetMaxId, and the opening balance goes
        ' into ShouldPay for suppliers and ShouldReceipt for customers.
        Dim name As String = "单位" & Now.Ticks
        If supplier Then
            Dim bll As New BLL.Provide
            Dim id As String = bll.GetMaxId()
            bll.Add(New Model.Provide With {.ProvideID = id, .ProvideName = name, .LinkMan = "", .Phone = "", .Fax = "", .Mobile = "", .Address = "", .Remark = "", .ShouldPay = balance})
            Return id
        Else
            Dim bll As New BLL.Customer
            Dim id As String = bll.GetMaxId()
            bll.Add(New Model.Customer With {.CustomerID = id, .CustomerName = name, .LinkMan = "", .Phone = "", .Fax = "", .Mobile = "", .Address = "", .Remark = "", .ShouldReceipt = balance})
            Return id
        End If
    End Function

    Private Shared Function PartyBalance(ByVal supplier As Boolean, ByVal id As String) As Decimal
        ' Reads the balance currently stored for the party, which the slip tests compare after
        ' saving.
        Return If(supplier, New BLL.Provide().GetModel(id).ShouldPay, New BLL.Customer().GetModel(id).ShouldReceipt)
    End Function

    ''' <summary>报表排出的各页上的文字</summary>
    Private Shared Function ReportTexts(ByVal report As DevExpress.XtraReports.UI.XtraReport) As List(Of String)
        ' CreatePages lays out every page, and the bricks of all pages are flattened. A missing
        ' text becomes empty and each text is trimmed, so Contains matches whole trimmed texts.
        Return report.CreatePages().SelectMany(Function(p) p.Items).Select(Function(i) If(i.Text, "").Trim()).ToList()
    End Function

    ''' <summary>窗体自己的控件 name (不是其中商品类别下拉框里的同名控件)</summary>
    Private Shared Function Own(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        ' Controls.Find searches the whole tree, OfType keeps only controls of type T, and the
        ' filter drops controls nested in a WareTypeComboBox. Single still throws when zero or
        ' several remain.
        Return owner.Controls.Find(name, True).OfType(Of T)().Single(Function(c) Not InWareType(c))
    End Function

    Private Shared Function InWareType(ByVal c As Control) As Boolean
        ' Walks up the parent chain, so controls nested at any depth under a type box are
        ' excluded.
        Return c.Parent IsNot Nothing AndAlso (TypeOf c.Parent Is USL.WareTypeComboBox OrElse InWareType(c.Parent))
    End Function
    ''' <summary>用保存的密码登录，打开主窗体的默认实例 (VarModule 以它为 MdiParent)</summary>
    Private Shared Function OpenMain() As USL.FrmMain
        Dim login As New USL.FrmLoginForm
        login.Show()
        ' Logs in with the stored password. The main form must be visible once BtnOk is clicked.
        UiRunner.Find(Of TextBox)(login, "TxtPassword").Text = New BLL.Users().GetModel().UserPwd
        UiRunner.Find(Of Button)(login, "BtnOk").PerformClick()
        Dim main As USL.FrmMain = UiRunner.Open(Of USL.FrmMain)()
        Assert.NotNull(main)
        Return main
    End Function

    ''' <summary>窗体上各工具条/菜单条 (含下拉菜单) 中名为 name 的项 (Mono 的 Items.Find 不查下级)</summary>
    Private Shared Function Tool(ByVal owner As Control, ByVal name As String) As ToolStripItem
        Dim found As ToolStripItem = FindItem(owner, name)
        ' The item name is the assertion message, so a missing menu item fails with its name.
        Assert.True(found IsNot Nothing, name)
        Return found
    End Function

    Private Shared Function FindItem(ByVal owner As Control, ByVal name As String) As ToolStripItem
        ' Searches child controls recursively. For a ToolStrip it searches the item tree instead
        ' of its Controls.
        For Each c As Control In owner.Controls
            Dim ts As ToolStrip = TryCast(c, ToolStrip)
            Dim found As ToolStripItem = If(ts IsNot Nothing, FindItem(ts.Items, name), FindItem(c, name))
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Shared Function FindItem(ByVal items As ToolStripItemCollection, ByVal name As String) As ToolStripItem
        ' The search is depth-first through the drop-down items, and the first item with the name
        ' wins.
        For Each item As ToolStripItem In items
            If item.Name = name Then Return item
            Dim drop As ToolStripDropDownItem = TryCast(item, ToolStripDropDownItem)
            Dim found As ToolStripItem = If(drop IsNot Nothing, FindItem(drop.DropDownItems, name), Nothing)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 打开模式窗体: 它出现后在它自己的消息循环里执行 act; act 出错时关闭它并在 open 返回后抛出。
    ''' </summary>
    Private Shared Sub Modal(Of T As Form)(ByVal open As Action, ByVal act As Action(Of T), Optional ByVal title As String = Nothing, Optional ByVal match As Func(Of T, Boolean) = Nothing)
        Dim failure As Exception = Nothing
        ' The Windows Forms timer ticks on the UI thread, including inside the modal loop open()
        ' starts. Each tick looks for the first visible T that matches title and match, then stops
        ' the timer so act runs only once. When act throws, the form is closed so open() can
        ' return.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso (title Is Nothing OrElse x.Text = title) AndAlso (match Is Nothing OrElse match(x)))
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       act(f)
                                   Catch ex As Exception
                                       failure = ex
                                       f.Close()
                                   End Try
                               End Sub
        timer.Start()
        ' For a modal form open() blocks until the form closes, so act must close it, for example
        ' with OK, Save or Close. A failure is rethrown only after that, with the original as the
        ' inner exception.
        open()
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>在输入框 (InputBox) 中输入 text 并确定</summary>
    Private Shared Function AnswerInput(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   ' Uses the first TextBox, then clicks the first button whose DialogResult is
                   ' OK.
                   f.Controls.OfType(Of TextBox)().First().Text = text
                   f.Controls.OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
               End Sub
    End Function
#End Region
End Class
