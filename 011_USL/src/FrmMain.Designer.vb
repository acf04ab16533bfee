<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Private WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.文件BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.用户管理UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.数据备份BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.数据恢复RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.单位信息设置EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.数据清理QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.锁定软件LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.关闭XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.基础BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.供应商信息GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.客户信息CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.商品信息WToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.业务YToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.进货单IToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售单SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.采购退单PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售退单EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.进货付款单JToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售收款单XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.采购退款单CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售退款单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.修改单据EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.查看单据LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.报表RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.采购查询JToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售查询CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.采购退货查询UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售退货查询VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.采购付款单查询SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售收款单查询KToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.采购退款单查询TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售退款单查询LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.库存SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.物品入库单TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.入库单管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.物品出库单OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.出库单管理PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.库存盘点MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.盘点管理NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.库存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.统计RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.采购报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售报表FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.入库统计表RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.出库统计表CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.收支统计TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.应付报表OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.应收报表QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.对账DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.应付对账单FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.应收对账单SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.工具TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.计算器JToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.万年历WToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.查询分析器DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.进货单JToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售单XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.采购退货查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售退货查询GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.采购付款单查询XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售收款单查询IToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.采购退款单查询MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售退款单查询EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripSplitButton
        Me.应付报表FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.应收报表SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.采购报表CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售报表FToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuMdiChild = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_Close = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator
        Me.除此之外全部关闭MenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.全部关闭MenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XtraTabbedMdiManager1 = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager(Me.components)
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.MenuMdiChild.SuspendLayout()
        CType(Me.XtraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.文件BToolStripMenuItem, Me.基础BToolStripMenuItem, Me.业务YToolStripMenuItem, Me.报表RToolStripMenuItem, Me.库存SToolStripMenuItem, Me.统计RToolStripMenuItem, Me.对账DToolStripMenuItem, Me.WindowsMenu, Me.工具TToolStripMenuItem, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(711, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        '文件BToolStripMenuItem
        '
        Me.文件BToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.用户管理UToolStripMenuItem, Me.ToolStripSeparator3, Me.数据备份BToolStripMenuItem, Me.数据恢复RToolStripMenuItem, Me.ToolStripSeparator4, Me.单位信息设置EToolStripMenuItem, Me.数据清理QToolStripMenuItem, Me.ToolStripSeparator5, Me.锁定软件LToolStripMenuItem, Me.关闭XToolStripMenuItem})
        Me.文件BToolStripMenuItem.Name = "文件BToolStripMenuItem"
        Me.文件BToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.文件BToolStripMenuItem.Text = "文件(&F)"
        '
        '用户管理UToolStripMenuItem
        '
        Me.用户管理UToolStripMenuItem.Image = CType(resources.GetObject("用户管理UToolStripMenuItem.Image"), System.Drawing.Image)
        Me.用户管理UToolStripMenuItem.Name = "用户管理UToolStripMenuItem"
        Me.用户管理UToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.用户管理UToolStripMenuItem.Text = "修改密码(&U)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(157, 6)
        '
        '数据备份BToolStripMenuItem
        '
        Me.数据备份BToolStripMenuItem.Image = CType(resources.GetObject("数据备份BToolStripMenuItem.Image"), System.Drawing.Image)
        Me.数据备份BToolStripMenuItem.Name = "数据备份BToolStripMenuItem"
        Me.数据备份BToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.数据备份BToolStripMenuItem.Text = "数据备份(&B)"
        '
        '数据恢复RToolStripMenuItem
        '
        Me.数据恢复RToolStripMenuItem.Name = "数据恢复RToolStripMenuItem"
        Me.数据恢复RToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.数据恢复RToolStripMenuItem.Text = "数据恢复(&R)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(157, 6)
        '
        '单位信息设置EToolStripMenuItem
        '
        Me.单位信息设置EToolStripMenuItem.Image = CType(resources.GetObject("单位信息设置EToolStripMenuItem.Image"), System.Drawing.Image)
        Me.单位信息设置EToolStripMenuItem.Name = "单位信息设置EToolStripMenuItem"
        Me.单位信息设置EToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.单位信息设置EToolStripMenuItem.Text = "单位信息设置(&E)"
        '
        '数据清理QToolStripMenuItem
        '
        Me.数据清理QToolStripMenuItem.Name = "数据清理QToolStripMenuItem"
        Me.数据清理QToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.数据清理QToolStripMenuItem.Text = "数据清理(&Q)"
        Me.数据清理QToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(157, 6)
        '
        '锁定软件LToolStripMenuItem
        '
        Me.锁定软件LToolStripMenuItem.Image = CType(resources.GetObject("锁定软件LToolStripMenuItem.Image"), System.Drawing.Image)
        Me.锁定软件LToolStripMenuItem.Name = "锁定软件LToolStripMenuItem"
        Me.锁定软件LToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.锁定软件LToolStripMenuItem.Text = "锁定软件(&L)"
        '
        '关闭XToolStripMenuItem
        '
        Me.关闭XToolStripMenuItem.Image = CType(resources.GetObject("关闭XToolStripMenuItem.Image"), System.Drawing.Image)
        Me.关闭XToolStripMenuItem.Name = "关闭XToolStripMenuItem"
        Me.关闭XToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.关闭XToolStripMenuItem.Text = "关闭(&X)"
        '
        '基础BToolStripMenuItem
        '
        Me.基础BToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.供应商信息GToolStripMenuItem, Me.客户信息CToolStripMenuItem, Me.ToolStripSeparator6, Me.商品信息WToolStripMenuItem})
        Me.基础BToolStripMenuItem.Name = "基础BToolStripMenuItem"
        Me.基础BToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.基础BToolStripMenuItem.Text = "基础(&B)"
        '
        '供应商信息GToolStripMenuItem
        '
        Me.供应商信息GToolStripMenuItem.Image = CType(resources.GetObject("供应商信息GToolStripMenuItem.Image"), System.Drawing.Image)
        Me.供应商信息GToolStripMenuItem.Name = "供应商信息GToolStripMenuItem"
        Me.供应商信息GToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.供应商信息GToolStripMenuItem.Text = "供应商信息(&G)"
        '
        '客户信息CToolStripMenuItem
        '
        Me.客户信息CToolStripMenuItem.Image = CType(resources.GetObject("客户信息CToolStripMenuItem.Image"), System.Drawing.Image)
        Me.客户信息CToolStripMenuItem.Name = "客户信息CToolStripMenuItem"
        Me.客户信息CToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.客户信息CToolStripMenuItem.Text = "客户信息(&C)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(145, 6)
        '
        '商品信息WToolStripMenuItem
        '
        Me.商品信息WToolStripMenuItem.Image = CType(resources.GetObject("商品信息WToolStripMenuItem.Image"), System.Drawing.Image)
        Me.商品信息WToolStripMenuItem.Name = "商品信息WToolStripMenuItem"
        Me.商品信息WToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.商品信息WToolStripMenuItem.Text = "商品信息(&W)"
        '
        '业务YToolStripMenuItem
        '
        Me.业务YToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.进货单IToolStripMenuItem, Me.销售单SToolStripMenuItem, Me.采购退单PToolStripMenuItem, Me.销售退单EToolStripMenuItem, Me.ToolStripSeparator7, Me.进货付款单JToolStripMenuItem, Me.销售收款单XToolStripMenuItem, Me.采购退款单CToolStripMenuItem, Me.销售退款单ToolStripMenuItem, Me.ToolStripSeparator15, Me.修改单据EToolStripMenuItem, Me.查看单据LToolStripMenuItem})
        Me.业务YToolStripMenuItem.Name = "业务YToolStripMenuItem"
        Me.业务YToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.业务YToolStripMenuItem.Text = "业务(&Y)"
        '
        '进货单IToolStripMenuItem
        '
        Me.进货单IToolStripMenuItem.Image = CType(resources.GetObject("进货单IToolStripMenuItem.Image"), System.Drawing.Image)
        Me.进货单IToolStripMenuItem.Name = "进货单IToolStripMenuItem"
        Me.进货单IToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.进货单IToolStripMenuItem.Text = "采购开单(&I)"
        '
        '销售单SToolStripMenuItem
        '
        Me.销售单SToolStripMenuItem.Image = CType(resources.GetObject("销售单SToolStripMenuItem.Image"), System.Drawing.Image)
        Me.销售单SToolStripMenuItem.Name = "销售单SToolStripMenuItem"
        Me.销售单SToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.销售单SToolStripMenuItem.Text = "销售开单(&S)"
        '
        '采购退单PToolStripMenuItem
        '
        Me.采购退单PToolStripMenuItem.Image = CType(resources.GetObject("采购退单PToolStripMenuItem.Image"), System.Drawing.Image)
        Me.采购退单PToolStripMenuItem.Name = "采购退单PToolStripMenuItem"
        Me.采购退单PToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.采购退单PToolStripMenuItem.Text = "采购退货单(&P)"
        '
        '销售退单EToolStripMenuItem
        '
        Me.销售退单EToolStripMenuItem.Image = CType(resources.GetObject("销售退单EToolStripMenuItem.Image"), System.Drawing.Image)
        Me.销售退单EToolStripMenuItem.Name = "销售退单EToolStripMenuItem"
        Me.销售退单EToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.销售退单EToolStripMenuItem.Text = "销售退货单(&E)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(163, 6)
        '
        '进货付款单JToolStripMenuItem
        '
        Me.进货付款单JToolStripMenuItem.Image = CType(resources.GetObject("进货付款单JToolStripMenuItem.Image"), System.Drawing.Image)
        Me.进货付款单JToolStripMenuItem.Name = "进货付款单JToolStripMenuItem"
        Me.进货付款单JToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.进货付款单JToolStripMenuItem.Text = "采购付款单(&J)"
        '
        '销售收款单XToolStripMenuItem
        '
        Me.销售收款单XToolStripMenuItem.Image = CType(resources.GetObject("销售收款单XToolStripMenuItem.Image"), System.Drawing.Image)
        Me.销售收款单XToolStripMenuItem.Name = "销售收款单XToolStripMenuItem"
        Me.销售收款单XToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.销售收款单XToolStripMenuItem.Text = "销售收款单(&X)"
        '
        '采购退款单CToolStripMenuItem
        '
        Me.采购退款单CToolStripMenuItem.Image = CType(resources.GetObject("采购退款单CToolStripMenuItem.Image"), System.Drawing.Image)
        Me.采购退款单CToolStripMenuItem.Name = "采购退款单CToolStripMenuItem"
        Me.采购退款单CToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.采购退款单CToolStripMenuItem.Text = "采购退款单(&C)"
        '
        '销售退款单ToolStripMenuItem
        '
        Me.销售退款单ToolStripMenuItem.Image = CType(resources.GetObject("销售退款单ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.销售退款单ToolStripMenuItem.Name = "销售退款单ToolStripMenuItem"
        Me.销售退款单ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.销售退款单ToolStripMenuItem.Text = "销售退款单(&G)"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(163, 6)
        '
        '修改单据EToolStripMenuItem
        '
        Me.修改单据EToolStripMenuItem.Image = CType(resources.GetObject("修改单据EToolStripMenuItem.Image"), System.Drawing.Image)
        Me.修改单据EToolStripMenuItem.Name = "修改单据EToolStripMenuItem"
        Me.修改单据EToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.修改单据EToolStripMenuItem.Text = "修改单据(&E)"
        '
        '查看单据LToolStripMenuItem
        '
        Me.查看单据LToolStripMenuItem.Image = CType(resources.GetObject("查看单据LToolStripMenuItem.Image"), System.Drawing.Image)
        Me.查看单据LToolStripMenuItem.Name = "查看单据LToolStripMenuItem"
        Me.查看单据LToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.查看单据LToolStripMenuItem.Text = "查看/打印单据(&L)"
        '
        '报表RToolStripMenuItem
        '
        Me.报表RToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.采购查询JToolStripMenuItem, Me.销售查询CToolStripMenuItem, Me.采购退货查询UToolStripMenuItem, Me.销售退货查询VToolStripMenuItem, Me.ToolStripSeparator16, Me.采购付款单查询SToolStripMenuItem, Me.销售收款单查询KToolStripMenuItem, Me.采购退款单查询TToolStripMenuItem, Me.销售退款单查询LToolStripMenuItem})
        Me.报表RToolStripMenuItem.Name = "报表RToolStripMenuItem"
        Me.报表RToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.报表RToolStripMenuItem.Text = "查询(&R)"
        '
        '采购查询JToolStripMenuItem
        '
        Me.采购查询JToolStripMenuItem.Image = CType(resources.GetObject("采购查询JToolStripMenuItem.Image"), System.Drawing.Image)
        Me.采购查询JToolStripMenuItem.Name = "采购查询JToolStripMenuItem"
        Me.采购查询JToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.采购查询JToolStripMenuItem.Text = "采购查询(&J)"
        '
        '销售查询CToolStripMenuItem
        '
        Me.销售查询CToolStripMenuItem.Name = "销售查询CToolStripMenuItem"
        Me.销售查询CToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.销售查询CToolStripMenuItem.Text = "销售查询(&C)"
        '
        '采购退货查询UToolStripMenuItem
        '
        Me.采购退货查询UToolStripMenuItem.Name = "采购退货查询UToolStripMenuItem"
        Me.采购退货查询UToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.采购退货查询UToolStripMenuItem.Text = "采购退货查询(&U)"
        '
        '销售退货查询VToolStripMenuItem
        '
        Me.销售退货查询VToolStripMenuItem.Name = "销售退货查询VToolStripMenuItem"
        Me.销售退货查询VToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.销售退货查询VToolStripMenuItem.Text = "销售退货查询(&V)"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(169, 6)
        '
        '采购付款单查询SToolStripMenuItem
        '
        Me.采购付款单查询SToolStripMenuItem.Image = CType(resources.GetObject("采购付款单查询SToolStripMenuItem.Image"), System.Drawing.Image)
        Me.采购付款单查询SToolStripMenuItem.Name = "采购付款单查询SToolStripMenuItem"
        Me.采购付款单查询SToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.采购付款单查询SToolStripMenuItem.Text = "采购付款单查询(&S)"
        '
        '销售收款单查询KToolStripMenuItem
        '
        Me.销售收款单查询KToolStripMenuItem.Name = "销售收款单查询KToolStripMenuItem"
        Me.销售收款单查询KToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.销售收款单查询KToolStripMenuItem.Text = "销售收款单查询(&K)"
        '
        '采购退款单查询TToolStripMenuItem
        '
        Me.采购退款单查询TToolStripMenuItem.Name = "采购退款单查询TToolStripMenuItem"
        Me.采购退款单查询TToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.采购退款单查询TToolStripMenuItem.Text = "采购退款单查询(&T)"
        '
        '销售退款单查询LToolStripMenuItem
        '
        Me.销售退款单查询LToolStripMenuItem.Name = "销售退款单查询LToolStripMenuItem"
        Me.销售退款单查询LToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.销售退款单查询LToolStripMenuItem.Text = "销售退款单查询(&L)"
        '
        '库存SToolStripMenuItem
        '
        Me.库存SToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.物品入库单TToolStripMenuItem, Me.入库单管理ToolStripMenuItem, Me.ToolStripSeparator18, Me.物品出库单OToolStripMenuItem, Me.出库单管理PToolStripMenuItem, Me.ToolStripSeparator20, Me.库存盘点MToolStripMenuItem, Me.盘点管理NToolStripMenuItem, Me.ToolStripSeparator21, Me.库存ToolStripMenuItem})
        Me.库存SToolStripMenuItem.Name = "库存SToolStripMenuItem"
        Me.库存SToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.库存SToolStripMenuItem.Text = "库存(&S)"
        '
        '物品入库单TToolStripMenuItem
        '
        Me.物品入库单TToolStripMenuItem.Image = CType(resources.GetObject("物品入库单TToolStripMenuItem.Image"), System.Drawing.Image)
        Me.物品入库单TToolStripMenuItem.Name = "物品入库单TToolStripMenuItem"
        Me.物品入库单TToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.物品入库单TToolStripMenuItem.Text = "物品入库单(&T)"
        '
        '入库单管理ToolStripMenuItem
        '
        Me.入库单管理ToolStripMenuItem.Name = "入库单管理ToolStripMenuItem"
        Me.入库单管理ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.入库单管理ToolStripMenuItem.Text = "入库单管理(&J)"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(145, 6)
        '
        '物品出库单OToolStripMenuItem
        '
        Me.物品出库单OToolStripMenuItem.Image = CType(resources.GetObject("物品出库单OToolStripMenuItem.Image"), System.Drawing.Image)
        Me.物品出库单OToolStripMenuItem.Name = "物品出库单OToolStripMenuItem"
        Me.物品出库单OToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.物品出库单OToolStripMenuItem.Text = "物品出库单(&O)"
        '
        '出库单管理PToolStripMenuItem
        '
        Me.出库单管理PToolStripMenuItem.Name = "出库单管理PToolStripMenuItem"
        Me.出库单管理PToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.出库单管理PToolStripMenuItem.Text = "出库单管理(&P)"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(145, 6)
        '
        '库存盘点MToolStripMenuItem
        '
        Me.库存盘点MToolStripMenuItem.Name = "库存盘点MToolStripMenuItem"
        Me.库存盘点MToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.库存盘点MToolStripMenuItem.Text = "库存盘点(&M)"
        '
        '盘点管理NToolStripMenuItem
        '
        Me.盘点管理NToolStripMenuItem.Name = "盘点管理NToolStripMenuItem"
        Me.盘点管理NToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.盘点管理NToolStripMenuItem.Text = "盘点管理(&N)"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(145, 6)
        '
        '库存ToolStripMenuItem
        '
        Me.库存ToolStripMenuItem.Checked = True
        Me.库存ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.库存ToolStripMenuItem.Image = CType(resources.GetObject("库存ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.库存ToolStripMenuItem.Name = "库存ToolStripMenuItem"
        Me.库存ToolStripMenuItem.ShowShortcutKeys = False
        Me.库存ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.库存ToolStripMenuItem.Text = "库存浏览(&S)"
        '
        '统计RToolStripMenuItem
        '
        Me.统计RToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.采购报表ToolStripMenuItem, Me.销售报表FToolStripMenuItem, Me.ToolStripSeparator22, Me.入库统计表RToolStripMenuItem, Me.出库统计表CToolStripMenuItem, Me.ToolStripSeparator19, Me.收支统计TToolStripMenuItem, Me.ToolStripSeparator9, Me.应付报表OToolStripMenuItem, Me.应收报表QToolStripMenuItem})
        Me.统计RToolStripMenuItem.Name = "统计RToolStripMenuItem"
        Me.统计RToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.统计RToolStripMenuItem.Text = "统计(&R)"
        '
        '采购报表ToolStripMenuItem
        '
        Me.采购报表ToolStripMenuItem.Image = CType(resources.GetObject("采购报表ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.采购报表ToolStripMenuItem.Name = "采购报表ToolStripMenuItem"
        Me.采购报表ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.采购报表ToolStripMenuItem.Text = "采购统计表(&Y)"
        '
        '销售报表FToolStripMenuItem
        '
        Me.销售报表FToolStripMenuItem.Name = "销售报表FToolStripMenuItem"
        Me.销售报表FToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.销售报表FToolStripMenuItem.Text = "销售统计表(&F)"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(149, 6)
        '
        '入库统计表RToolStripMenuItem
        '
        Me.入库统计表RToolStripMenuItem.Name = "入库统计表RToolStripMenuItem"
        Me.入库统计表RToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.入库统计表RToolStripMenuItem.Text = "入库统计表(&R)"
        '
        '出库统计表CToolStripMenuItem
        '
        Me.出库统计表CToolStripMenuItem.Name = "出库统计表CToolStripMenuItem"
        Me.出库统计表CToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.出库统计表CToolStripMenuItem.Text = "出库统计表(&C)"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(149, 6)
        '
        '收支统计TToolStripMenuItem
        '
        Me.收支统计TToolStripMenuItem.Image = CType(resources.GetObject("收支统计TToolStripMenuItem.Image"), System.Drawing.Image)
        Me.收支统计TToolStripMenuItem.Name = "收支统计TToolStripMenuItem"
        Me.收支统计TToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.收支统计TToolStripMenuItem.Text = "收支统计(&T)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(149, 6)
        '
        '应付报表OToolStripMenuItem
        '
        Me.应付报表OToolStripMenuItem.Image = CType(resources.GetObject("应付报表OToolStripMenuItem.Image"), System.Drawing.Image)
        Me.应付报表OToolStripMenuItem.Name = "应付报表OToolStripMenuItem"
        Me.应付报表OToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.应付报表OToolStripMenuItem.Text = "应付报表(&O)"
        '
        '应收报表QToolStripMenuItem
        '
        Me.应收报表QToolStripMenuItem.Name = "应收报表QToolStripMenuItem"
        Me.应收报表QToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.应收报表QToolStripMenuItem.Text = "应收报表(&Q)"
        '
        '对账DToolStripMenuItem
        '
        Me.对账DToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.应付对账单FToolStripMenuItem, Me.应收对账单SToolStripMenuItem})
        Me.对账DToolStripMenuItem.Name = "对账DToolStripMenuItem"
        Me.对账DToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.对账DToolStripMenuItem.Text = "对账单(&D)"
        '
        '应付对账单FToolStripMenuItem
        '
        Me.应付对账单FToolStripMenuItem.Name = "应付对账单FToolStripMenuItem"
        Me.应付对账单FToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.应付对账单FToolStripMenuItem.Text = "供应商对账单(&F)"
        '
        '应收对账单SToolStripMenuItem
        '
        Me.应收对账单SToolStripMenuItem.Name = "应收对账单SToolStripMenuItem"
        Me.应收对账单SToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.应收对账单SToolStripMenuItem.Text = "客户对账单(&S)"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem, Me.ToolStripSeparator10, Me.CloseAllToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(59, 20)
        Me.WindowsMenu.Text = "窗口(&W)"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ToolBarToolStripMenuItem.Text = "工具栏(&T)"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.StatusBarToolStripMenuItem.Text = "状态栏(&S)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(133, 6)
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.CloseAllToolStripMenuItem.Text = "全部关闭(&L)"
        '
        '工具TToolStripMenuItem
        '
        Me.工具TToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.计算器JToolStripMenuItem, Me.万年历WToolStripMenuItem, Me.ToolStripSeparator14, Me.查询分析器DToolStripMenuItem})
        Me.工具TToolStripMenuItem.Name = "工具TToolStripMenuItem"
        Me.工具TToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.工具TToolStripMenuItem.Text = "工具(&T)"
        '
        '计算器JToolStripMenuItem
        '
        Me.计算器JToolStripMenuItem.Image = CType(resources.GetObject("计算器JToolStripMenuItem.Image"), System.Drawing.Image)
        Me.计算器JToolStripMenuItem.Name = "计算器JToolStripMenuItem"
        Me.计算器JToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.计算器JToolStripMenuItem.Text = "计算器(&J)"
        '
        '万年历WToolStripMenuItem
        '
        Me.万年历WToolStripMenuItem.Image = CType(resources.GetObject("万年历WToolStripMenuItem.Image"), System.Drawing.Image)
        Me.万年历WToolStripMenuItem.Name = "万年历WToolStripMenuItem"
        Me.万年历WToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.万年历WToolStripMenuItem.Text = "万年历(&W)"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(145, 6)
        '
        '查询分析器DToolStripMenuItem
        '
        Me.查询分析器DToolStripMenuItem.Name = "查询分析器DToolStripMenuItem"
        Me.查询分析器DToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.查询分析器DToolStripMenuItem.Text = "查询分析器(&D)"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.ToolStripSeparator8, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator11, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(59, 20)
        Me.HelpMenu.Text = "帮助(&H)"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Image = CType(resources.GetObject("ContentsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ContentsToolStripMenuItem.Text = "帮助(&C)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(133, 6)
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.IndexToolStripMenuItem.Text = "软件注册(&I)"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.SearchToolStripMenuItem.Text = "联系我们(&S)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(133, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AboutToolStripMenuItem.Text = "关于(&A) ..."
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.ToolStripSeparator1, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.ToolStripSeparator2, Me.ToolStripSplitButton1, Me.ToolStripSplitButton2, Me.ToolStripSeparator12, Me.HelpToolStripButton, Me.ToolStripButton1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(711, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(73, 22)
        Me.NewToolStripButton.Text = "采购开单"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(73, 22)
        Me.OpenToolStripButton.Text = "销售开单"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(85, 22)
        Me.SaveToolStripButton.Text = "采购付款单"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(85, 22)
        Me.PrintToolStripButton.Text = "销售收款单"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.进货单JToolStripMenuItem, Me.销售单XToolStripMenuItem, Me.采购退货查询ToolStripMenuItem, Me.销售退货查询GToolStripMenuItem, Me.ToolStripSeparator13, Me.采购付款单查询XToolStripMenuItem, Me.销售收款单查询IToolStripMenuItem, Me.采购退款单查询MToolStripMenuItem, Me.销售退款单查询EToolStripMenuItem})
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(85, 22)
        Me.ToolStripSplitButton1.Text = "业务查询"
        '
        '进货单JToolStripMenuItem
        '
        Me.进货单JToolStripMenuItem.Image = CType(resources.GetObject("进货单JToolStripMenuItem.Image"), System.Drawing.Image)
        Me.进货单JToolStripMenuItem.Name = "进货单JToolStripMenuItem"
        Me.进货单JToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.进货单JToolStripMenuItem.Text = "采购查询(&J)"
        '
        '销售单XToolStripMenuItem
        '
        Me.销售单XToolStripMenuItem.Name = "销售单XToolStripMenuItem"
        Me.销售单XToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.销售单XToolStripMenuItem.Text = "销售查询(&X)"
        '
        '采购退货查询ToolStripMenuItem
        '
        Me.采购退货查询ToolStripMenuItem.Name = "采购退货查询ToolStripMenuItem"
        Me.采购退货查询ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.采购退货查询ToolStripMenuItem.Text = "采购退货查询(&F)"
        '
        '销售退货查询GToolStripMenuItem
        '
        Me.销售退货查询GToolStripMenuItem.Name = "销售退货查询GToolStripMenuItem"
        Me.销售退货查询GToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.销售退货查询GToolStripMenuItem.Text = "销售退货查询(&G)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(169, 6)
        '
        '采购付款单查询XToolStripMenuItem
        '
        Me.采购付款单查询XToolStripMenuItem.Image = CType(resources.GetObject("采购付款单查询XToolStripMenuItem.Image"), System.Drawing.Image)
        Me.采购付款单查询XToolStripMenuItem.Name = "采购付款单查询XToolStripMenuItem"
        Me.采购付款单查询XToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.采购付款单查询XToolStripMenuItem.Text = "采购付款单查询(&X)"
        '
        '销售收款单查询IToolStripMenuItem
        '
        Me.销售收款单查询IToolStripMenuItem.Name = "销售收款单查询IToolStripMenuItem"
        Me.销售收款单查询IToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.销售收款单查询IToolStripMenuItem.Text = "销售收款单查询(&I)"
        '
        '采购退款单查询MToolStripMenuItem
        '
        Me.采购退款单查询MToolStripMenuItem.Name = "采购退款单查询MToolStripMenuItem"
        Me.采购退款单查询MToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.采购退款单查询MToolStripMenuItem.Text = "采购退款单查询(&M)"
        '
        '销售退款单查询EToolStripMenuItem
        '
        Me.销售退款单查询EToolStripMenuItem.Name = "销售退款单查询EToolStripMenuItem"
        Me.销售退款单查询EToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.销售退款单查询EToolStripMenuItem.Text = "销售退款单查询(&E)"
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.应付报表FToolStripMenuItem, Me.应收报表SToolStripMenuItem, Me.ToolStripSeparator17, Me.采购报表CToolStripMenuItem, Me.销售报表FToolStripMenuItem1})
        Me.ToolStripSplitButton2.Image = CType(resources.GetObject("ToolStripSplitButton2.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(85, 22)
        Me.ToolStripSplitButton2.Text = "收付报表"
        '
        '应付报表FToolStripMenuItem
        '
        Me.应付报表FToolStripMenuItem.Name = "应付报表FToolStripMenuItem"
        Me.应付报表FToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.应付报表FToolStripMenuItem.Text = "应付报表(&F)"
        '
        '应收报表SToolStripMenuItem
        '
        Me.应收报表SToolStripMenuItem.Name = "应收报表SToolStripMenuItem"
        Me.应收报表SToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.应收报表SToolStripMenuItem.Text = "应收报表(&S)"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(133, 6)
        '
        '采购报表CToolStripMenuItem
        '
        Me.采购报表CToolStripMenuItem.Name = "采购报表CToolStripMenuItem"
        Me.采购报表CToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.采购报表CToolStripMenuItem.Text = "采购报表(&C)"
        '
        '销售报表FToolStripMenuItem1
        '
        Me.销售报表FToolStripMenuItem1.Name = "销售报表FToolStripMenuItem1"
        Me.销售报表FToolStripMenuItem1.Size = New System.Drawing.Size(136, 22)
        Me.销售报表FToolStripMenuItem1.Text = "销售报表(&F)"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(49, 22)
        Me.HelpToolStripButton.Text = "帮助"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripButton1.Text = "关闭"
        '
        'StatusStrip
        '
        Me.StatusStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 515)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(711, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(159, 17)
        Me.ToolStripStatusLabel1.Text = "   当前用户: admin       "
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel2.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(537, 17)
        Me.ToolStripStatusLabel2.Spring = True
        Me.ToolStripStatusLabel2.Text = "开发商:示例软件有限公司  电话:000-00000000  网址:http://www.vendor.example"
        '
        'MenuMdiChild
        '
        Me.MenuMdiChild.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Close, Me.ToolStripSeparator33, Me.除此之外全部关闭MenuItem, Me.全部关闭MenuItem})
        Me.MenuMdiChild.Name = "MenuMdiChild"
        Me.MenuMdiChild.Size = New System.Drawing.Size(185, 76)
        '
        'Menu_Close
        '
        Me.Menu_Close.Image = CType(resources.GetObject("Menu_Close.Image"), System.Drawing.Image)
        Me.Menu_Close.Name = "Menu_Close"
        Me.Menu_Close.Size = New System.Drawing.Size(184, 22)
        Me.Menu_Close.Text = "关闭(&X)"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(181, 6)
        '
        '除此之外全部关闭MenuItem
        '
        Me.除此之外全部关闭MenuItem.Image = CType(resources.GetObject("除此之外全部关闭MenuItem.Image"), System.Drawing.Image)
        Me.除此之外全部关闭MenuItem.Name = "除此之外全部关闭MenuItem"
        Me.除此之外全部关闭MenuItem.Size = New System.Drawing.Size(184, 22)
        Me.除此之外全部关闭MenuItem.Text = "除此之外全部关闭(&T)"
        '
        '全部关闭MenuItem
        '
        Me.全部关闭MenuItem.Name = "全部关闭MenuItem"
        Me.全部关闭MenuItem.Size = New System.Drawing.Size(184, 22)
        Me.全部关闭MenuItem.Text = "全部关闭(&A)"
        '
        'XtraTabbedMdiManager1
        '
        Me.XtraTabbedMdiManager1.Controller = Me.BarAndDockingController1
        Me.XtraTabbedMdiManager1.MdiParent = Me
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BarAndDockingController1.LookAndFeel.UseWindowsXPTheme = True
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(711, 537)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "FrmMain"
        Me.Text = "应收应付管理"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MenuMdiChild.ResumeLayout(False)
        CType(Me.XtraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Private WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Private WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Private WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 文件BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 用户管理UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents 数据备份BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 数据恢复RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents 数据清理QToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents 关闭XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 基础BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 供应商信息GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 客户信息CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents 商品信息WToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 业务YToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 报表RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 进货单IToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 销售单SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents 进货付款单JToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 采购查询JToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 销售查询CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents 应收报表QToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 应付报表OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Private WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Private WithEvents 进货单JToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 销售单XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 采购退货查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents 销售退货查询GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MenuMdiChild As System.Windows.Forms.ContextMenuStrip
    Private WithEvents Menu_Close As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents 除此之外全部关闭MenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 全部关闭MenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents XtraTabbedMdiManager1 As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    Private WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents 采购退单PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 销售退单EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 采购退款单CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 销售收款单XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 销售退款单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 采购退货查询UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 销售退货查询VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSplitButton2 As System.Windows.Forms.ToolStripSplitButton
    Private WithEvents 应收报表SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 应付报表FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents 采购付款单查询SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 销售收款单查询KToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 采购退款单查询TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 销售退款单查询LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 采购付款单查询XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 销售收款单查询IToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 采购退款单查询MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 销售退款单查询EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 锁定软件LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 收支统计TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 单位信息设置EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 修改单据EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查看单据LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 统计RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 采购报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售报表FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 采购报表CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售报表FToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 对账DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 应付对账单FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 应收对账单SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 工具TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 计算器JToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 万年历WToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查询分析器DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 库存SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 物品入库单TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 入库单管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 物品出库单OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 出库单管理PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存盘点MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 盘点管理NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 入库统计表RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 出库统计表CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
