' Acts as the application's main window: its menu items and toolbar buttons each open one
' business, query, report, stock or utility form, and a context menu on the tabs closes child
' forms. Entry, query, report and stock forms are created fresh on every click and attached as MDI
' children, so repeated clicks open extra tabs. Payment, statement, settings and order-editing
' forms instead run as modal dialogs that block the window until closed. Loading the window sets
' the Chinese print-preview localizer and runs the database upgrade. A shared lock flag from
' VarModule links the lock-software menu item to the resize handler, and two exit paths ask for
' confirmation before the process ends.
Imports DevExpress.XtraEditors
Imports MELSALIN.Common
Imports USL.VarModule
Public Class FrmMain
    '单击工具栏上的"业务查询"工具按钮，执行其单击事件处理程序
    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
        ' Clicking the main part of the split button only opens its drop-down, so the button
        ' itself runs no query; each query is reached through a drop-down item.
        ToolStripSplitButton1.ShowDropDown()
    End Sub

    '单击工具栏上的"收付报表"工具按钮，执行其单击事件处理程序
    Private Sub ToolStripSplitButton2_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton2.ButtonClick
        ' Works like the first split button: the click opens the list of report entries instead of
        ' running one of them.
        ToolStripSplitButton2.ShowDropDown()
    End Sub

    '单击鼠标右键时弹出菜单事件
    Private Sub XtraTabbedMdiManager1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XtraTabbedMdiManager1.MouseDown
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''过程功能：     单击鼠标右键时弹出菜单
        ''返回值：       无
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        On Error Resume Next
        ' Only the right button opens the menu. If no tab is selected, SelectedPage is Nothing and
        ' On Error Resume Next skips the error from reading its MdiChild, so no menu appears. The
        ' menu is placed relative to the active child form at the click point, raised by 20
        ' pixels.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MenuMdiChild.Show(XtraTabbedMdiManager1.SelectedPage.MdiChild, e.X, e.Y - 20)
        End If
    End Sub

    '单击菜单"关闭"来关闭与菜单相关的窗体
    Private Sub Menu_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Close.Click
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''过程功能：     单击菜单"关闭"从父窗体中删除窗体
        ''返回值：       无
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        XtraTabbedMdiManager1.SelectedPage.MdiChild.Close()
    End Sub

    '单击菜单"除此之外全部关闭"来关闭除当前之外的所有窗体
    Private Sub 除此之外全部关闭MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 除此之外全部关闭MenuItem.Click
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''过程功能：     单击菜单"除此之外全部关闭"来关闭除当前之外的所有窗体
        ''返回值：       无
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim i As Int16
        ' i is the index of the next page to close; it starts at 0 and becomes 1 once the kept
        ' page has reached the front.
        i = 0
        ' Closing a child removes its page and shifts later pages down, so the count is read again
        ' on each pass. Example with pages A, B (selected), C: A at index 0 is closed, B moves to
        ' index 0 and sets i to 1, then C at index 1 is closed and the count reaches 1.
        Do Until XtraTabbedMdiManager1.Pages.Count = 1
            If XtraTabbedMdiManager1.Pages(i).MdiChild Is XtraTabbedMdiManager1.SelectedPage.MdiChild Then
                ' From here on index 0 holds the kept page, so every later pass closes whatever
                ' sits at index 1.
                i = 1
            Else : XtraTabbedMdiManager1.Pages(i).MdiChild.Close()
            End If
        Loop
    End Sub

    '单击菜单"全部关闭"来关闭所有窗体
    Private Sub 全部关闭MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部关闭MenuItem.Click
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''过程功能：     单击菜单"全部关闭"关闭所有窗体
        ''返回值：       无
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Do Until XtraTabbedMdiManager1.Pages.Count = 0
            ' Always index 0, because each Close removes the first page and the next one slides
            ' into its place; the loop ends when no page is left and does not run at all when none
            ' are open.
            XtraTabbedMdiManager1.Pages(0).MdiChild.Close()
        Loop
    End Sub

    '单击菜单修改密码
    Private Sub 用户管理UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 用户管理UToolStripMenuItem.Click
        ' A new password dialog is built on each click and shown modally, so the main window waits
        ' until it is closed.
        Dim frm As New FrmChangePwd
        frm.ShowDialog()
    End Sub

    '单击菜单数据备份
    Private Sub 数据备份BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据备份BToolStripMenuItem.Click
        ' Backup runs as a modal dialog, so no other form in the main window can be used while it
        ' is open.
        Dim frm As New FrmDataBackup
        frm.ShowDialog()
    End Sub

    '单击菜单数据恢复
    Private Sub 数据恢复RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据恢复RToolStripMenuItem.Click
        ' Restore is modal in the same way as backup.
        Dim frm As New FrmDataRestore
        frm.ShowDialog()
    End Sub

    '单击菜单单位信息设置
    Private Sub 单位信息设置EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 单位信息设置EToolStripMenuItem.Click
        ' Uses the project's default instance of the form instead of a new one, so the same
        ' FrmCorpInf object is shown each time.
        FrmCorpInf.ShowDialog()
    End Sub

    '单击菜单锁定软件
    Private Sub 锁定软件LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 锁定软件LToolStripMenuItem.Click
        ' The flag is set before the dialog appears so that FrmMain_Resize shows the lock dialog
        ' again whenever the window is maximized while the flag stays True.
        WhetherLockCompurter = True
        FrmLockDialog.ShowDialog()
    End Sub

    '单击FrmMain_FormClosed关闭事件
    Private Sub FrmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    '单击FrmMain_Load加载事件
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigned when the main window loads, before any child form can open a print preview, so
        ' previews use the Chinese captions from this localizer.
        DevExpress.XtraPrinting.Localization.PreviewLocalizer.Active = New Chinese.XtraPrintingChinese
        '升级数据库
        MELSALIN.BLL.UpdateDB.Update()
    End Sub

    '单击FrmMain_Resize大小时间
    Private Sub FrmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '当窗口最大化，并且作了锁定软件操作，则弹出密码框
        If Me.WindowState = FormWindowState.Maximized AndAlso WhetherLockCompurter = True Then
            ' Shows the default instance of the lock dialog modally; this happens on every resize
            ' that leaves the window maximized while the flag is True.
            FrmLockDialog.ShowDialog()
        End If
    End Sub

    '单击关闭菜单,关闭整个程序
    Private Sub 关闭XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭XToolStripMenuItem.Click, ToolStripButton1.Click
        ' End stops the program at once without raising FormClosing, so the user sees only this
        ' one prompt; answering No leaves everything open. The toolbar button shares this handler.
        ' Doubled quote marks put the window title inside quotes in the message.
        If MsgBox("你真的要退出""" & Me.Text.Trim & """软件吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "确认关闭") = MsgBoxResult.Yes Then
            End
        End If
    End Sub

    ''' <summary>
    ''' Runs for the title-bar close button and any other Close of the main window, but not when the
    ''' program stops through the End statement in the exit menu.
    ''' </summary>
    Private Sub FrmMain_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '单击窗体"X"关闭按钮触发'
        If MsgBox("你真的要退出""" & Me.Text.Trim & """软件吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "确认关闭") = MsgBoxResult.No Then
            ' Cancelling keeps the window and the program open; after Yes the form closes and
            ' FormClosed ends the whole program with End.
            eventArgs.Cancel = True
        End If
    End Sub

    '单击供应商信息菜单
    Private Sub 供应商信息GToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 供应商信息GToolStripMenuItem.Click
        ' Each click builds a new instance, so the same list can be open in several tabs at once;
        ' setting MdiParent before Show places it inside this window's tabbed MDI area.
        Dim frm As New FrmProvide
        frm.MdiParent = Me
        frm.Show()
    End Sub

    '单击客户信息菜单
    Private Sub 客户信息CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 客户信息CToolStripMenuItem.Click
        Dim frm As New FrmCustomer
        frm.MdiParent = Me
        frm.Show()
    End Sub

    '单击商品信息菜单
    Private Sub 商品信息WToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 商品信息WToolStripMenuItem.Click
        Dim frm As New FrmWare
        frm.MdiParent = Me
        frm.Show()
    End Sub

    '单击进货单菜单
    Private Sub 进货单IToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, 进货单IToolStripMenuItem.Click
        ' The toolbar's New button also runs this handler, so both open a purchase entry form.
        Dim frm As New FrmWareIn
        frm.MdiParent = Me
        frm.Show()
    End Sub

    '单击进货付款单菜单
    Private Sub 进货付款单JToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 进货付款单JToolStripMenuItem.Click, SaveToolStripButton.Click
        ' Shared with the toolbar Save button; payment forms are modal, unlike the purchase and
        ' sales entry forms, which open as tabs.
        Dim frm As New FrmWareInPay
        frm.ShowDialog()
    End Sub

    '单击销售单菜单
    Private Sub 销售单SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售单SToolStripMenuItem.Click, OpenToolStripButton.Click
        ' The toolbar Open button also opens the sales entry form.
        Dim frm As New FrmWareOut
        frm.MdiParent = Me
        frm.Show()
    End Sub

    '单击收款单菜单
    Private Sub 销售收款单XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售收款单XToolStripMenuItem.Click, PrintToolStripButton.Click
        ' The toolbar Print button also opens the receipt form, shown modally.
        Dim frm As New FrmWareOutPay
        frm.ShowDialog()
    End Sub

    '单击采购退单菜单
    Private Sub 采购退单PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采购退单PToolStripMenuItem.Click
        Dim frm As New FrmWareInBack
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub 采购退款单CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采购退款单CToolStripMenuItem.Click
        ' Refund forms open modally, like the payment forms.
        Dim frm As New FrmWareInBackPay
        frm.ShowDialog()
    End Sub

    '单击销售退单菜单
    Private Sub 销售退单EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售退单EToolStripMenuItem.Click
        Dim frm As New FrmWareOutBack
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub 销售退款单ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售退款单ToolStripMenuItem.Click
        Dim frm As New FrmWareOutBackPay
        frm.ShowDialog()
    End Sub

    '单击修改单据菜单
    Private Sub 修改单据EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改单据EToolStripMenuItem.Click
        ' Order editing is modal, so the open tabs cannot change while an order is being edited.
        Dim frm As New FrmEditOrder
        frm.ShowDialog()
    End Sub

    '单击查看/打印单据菜单
    Private Sub 查看单据LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看单据LToolStripMenuItem.Click
        Dim frm As New FrmPrintOrder
        frm.ShowDialog()
    End Sub

    '单击工具栏菜单
    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' Toolbar visibility follows the item's Checked state as it stands when the click event
        ' fires.
        Me.ToolStrip.Visible = Me.ToolBarToolStripMenuItem.Checked
    End Sub

    '单击状态栏菜单
    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        Me.StatusStrip.Visible = Me.StatusBarToolStripMenuItem.Checked
    End Sub

    '单击关闭所有打开窗体
    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' MdiChildren returns an array built at the time of the call, so closing forms inside the
        ' loop does not change the collection being walked.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    '单击进货单查询
    Private Sub 进货查询JToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采购查询JToolStripMenuItem.Click, 进货单JToolStripMenuItem.Click
        ' Two menu entries share this handler, so both open a new purchase query tab.
        Dim FrmFind As New FrmFindWareIn
        FrmFind.MdiParent = Me
        FrmFind.Show()
    End Sub

    '单击销售单查询
    Private Sub 销售查询CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售查询CToolStripMenuItem.Click, 销售单XToolStripMenuItem.Click
        ' Two menu entries share this handler, so both open a new sales query tab.
        Dim FrmFind As New FrmFindWareOut
        FrmFind.MdiParent = Me
        FrmFind.Show()
    End Sub

    '单击采购退货查询菜单
    Private Sub 采购退货查询UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采购退货查询UToolStripMenuItem.Click, 采购退货查询ToolStripMenuItem.Click
        Dim FrmFind As New FrmFindWareInBack
        FrmFind.MdiParent = Me
        FrmFind.Show()
    End Sub

    '单击销售退货查询菜单
    Private Sub 销售退货查询VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售退货查询VToolStripMenuItem.Click, 销售退货查询GToolStripMenuItem.Click
        Dim FrmFind As New FrmFindWareOutBack
        FrmFind.MdiParent = Me
        FrmFind.Show()
    End Sub

    '单击采购付款单查询菜单
    Private Sub 采购付款单查询SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采购付款单查询SToolStripMenuItem.Click, 采购付款单查询XToolStripMenuItem.Click
        Dim frm As New FrmFindWareInPay
        frm.MdiParent = Me
        frm.Show()
    End Sub

    '单击销售收款单查询菜单
    Private Sub 销售收款单查询KToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售收款单查询KToolStripMenuItem.Click, 销售收款单查询IToolStripMenuItem.Click
        Dim frm As New FrmFindWareOutPay
        frm.MdiParent = Me
        frm.Show()
    End Sub

    '单击采购退款单查询菜单
    Private Sub 采购退款单查询TToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采购退款单查询TToolStripMenuItem.Click, 采购退款单查询MToolStripMenuItem.Click
        Dim frm As New FrmFindWareInBackPay
        frm.MdiParent = Me
        frm.Show()
    End Sub

    '单击销售退款单查询菜单
    Private Sub 销售退款单查询LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售退款单查询LToolStripMenuItem.Click, 销售退款单查询EToolStripMenuItem.Click
        Dim frm As New FrmFindWareOutBackPay
        frm.MdiParent = Me
        frm.Show()
    End Sub

    '单击收支统计菜单
    Private Sub 收支统计TToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 收支统计TToolStripMenuItem.Click
        Dim FrmFind As New FrmMoneyReport
        FrmFind.MdiParent = Me
        FrmFind.Show()
    End Sub

    '单击应收统计表
    Private Sub 应收报表QToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 应收报表QToolStripMenuItem.Click, 应收报表SToolStripMenuItem.Click
        Dim FrmFind As New FrmShouldReceipt
        FrmFind.MdiParent = Me
        FrmFind.Show()
    End Sub

    '单击应付统计表
    Private Sub 应付报表QToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 应付报表OToolStripMenuItem.Click, 应付报表FToolStripMenuItem.Click
        Dim FrmFind As New FrmShouldPay
        FrmFind.MdiParent = Me
        FrmFind.Show()
    End Sub

    '单击帮助主题或F1帮助时弹出帮助文档
    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click, HelpToolStripButton.Click
        ' The document name is relative, so it is looked up in the current working directory; if
        ' the file is absent the click does nothing. Process.Start opens the file with the program
        ' registered for .doc files.
        If System.IO.File.Exists("应收应付操作说明.doc") Then
            System.Diagnostics.Process.Start("应收应付操作说明.doc")
        End If
    End Sub

    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexToolStripMenuItem.Click
        FrmReg.Hide() '启动画面打开的注册窗口可能还开着，隐藏后才能再以对话框显示
        FrmReg.ShowDialog()
    End Sub

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        ' Shows the contact text held in StrAboutMsg in a plain information box.
        MsgBox(StrAboutMsg, MsgBoxStyle.Information, "联系我们")
    End Sub

    '单击菜单关于
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Uses the default instance of the about box, shown modally.
        FrmAboutBox.ShowDialog()
    End Sub

    Private Sub 销售报表FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售报表FToolStripMenuItem.Click, 销售报表FToolStripMenuItem1.Click
        Dim FrmFind As New FrmRptWareOut
        FrmFind.MdiParent = Me
        FrmFind.Show()
    End Sub

    Private Sub 采购报表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采购报表ToolStripMenuItem.Click, 采购报表CToolStripMenuItem.Click
        Dim FrmFind As New FrmRptWareIn
        FrmFind.MdiParent = Me
        FrmFind.Show()
    End Sub

    '单击供应商对账单菜单
    Private Sub 应付对账单FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 应付对账单FToolStripMenuItem.Click
        Dim frm As New FrmShouldPayCheckAccount
        frm.ShowDialog()
    End Sub

    '单击客户对账单菜单
    Private Sub 应收对账单SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 应收对账单SToolStripMenuItem.Click
        Dim frm As New FrmShouldReceiptCheckAccount
        frm.ShowDialog()
    End Sub

    '单击计算器
    Private Sub 计算器JToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 计算器JToolStripMenuItem.Click
        ' Passes the calculator program name and this form to FilePlus.OpenExeInMe.
        FilePlus.OpenExeInMe("Calc.exe", Me)
    End Sub
    '单击万年历
    Private Sub 万年历WToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 万年历WToolStripMenuItem.Click
        ' The calendar opens as an MDI child, like the entry forms.
        Dim frm As New FrmWNL
        frm.MdiParent = Me
        frm.Show()
    End Sub
    '打开查询分析器
    Private Sub 查询分析器DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查询分析器DToolStripMenuItem.Click
        ' The path is built from the application's startup folder, unlike the help document, which
        ' is found through the working directory.
        MELSALIN.Common.FilePlus.OpenFile(Application.StartupPath & "\\T-SQL.exe")
    End Sub

    ''物品入库单
    Private Sub 物品入库单TToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 物品入库单TToolStripMenuItem.Click
        ' Stock forms come from the Stock namespace and open as MDI children, one new tab per
        ' click.
        Dim frm As New Stock.FrmStockWareIn
        frm.MdiParent = Me
        frm.Show()
    End Sub
    ''入库单管理
    Private Sub 入库单管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 入库单管理ToolStripMenuItem.Click
        Dim frm As New Stock.FrmStockWareInManage
        frm.MdiParent = Me
        frm.Show()
    End Sub
    ''出库单
    Private Sub 物品出库单OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 物品出库单OToolStripMenuItem.Click
        Dim frm As New Stock.FrmStockWareOut
        frm.MdiParent = Me
        frm.Show()
    End Sub
    ''出库单管理
    Private Sub 出库单管理PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 出库单管理PToolStripMenuItem.Click
        Dim frm As New Stock.FrmStockWareOutManage
        frm.MdiParent = Me
        frm.Show()
    End Sub
    ''盘点单
    Private Sub 库存盘点MToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 库存盘点MToolStripMenuItem.Click
        Dim frm As New Stock.FrmStockWareCheck
        frm.MdiParent = Me
        frm.Show()
    End Sub
    ''盘点单管理
    Private Sub 盘点管理NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 盘点管理NToolStripMenuItem.Click
        Dim frm As New Stock.FrmStockWareCheckManage
        frm.MdiParent = Me
        frm.Show()
    End Sub
    Private Sub 库存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 库存ToolStripMenuItem.Click
        ' The stock browser opens as a new tab each time, like the other stock forms.
        Dim frm As New Stock.FrmStcokBrowse
        frm.MdiParent = Me
        frm.Show()
    End Sub
    Private Sub 入库统计表RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 入库统计表RToolStripMenuItem.Click
        ' The stock-in and stock-out statistics forms open as MDI child tabs, like the sales and
        ' purchase reports.
        Dim frm As New Stock.FrmRptStockWareIn
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub 出库统计表CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 出库统计表CToolStripMenuItem.Click
        Dim frm As New Stock.FrmRptStockWareOut
        frm.MdiParent = Me
        frm.Show()
    End Sub
End Class
