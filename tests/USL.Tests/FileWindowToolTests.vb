Imports System.IO
Imports System.Reflection
Imports MELSALIN

''' <summary>文件菜单 (备份、恢复、单位信息、锁定、修改密码、关于、联系我们)、窗口菜单与标签、工具菜单的万年历和帮助文档</summary>
<Collection("db")>
Public Class FileWindowToolTests

    ''' <summary>两种备份 (经服务器传回、本机是服务器) 和两种恢复都取回备份时的数据</summary>
    <Fact>
    Public Sub BackupAndRestore_LocalAndServerPaths_BringBackTheData()
        ' Both file names carry the current tick count, so each run writes new files, and the two
        ' backups never share a file.
        Dim fileA As String = Path.Combine(Path.GetTempPath(), "YSYF_A" & Now.Ticks & ".bak")
        Dim fileB As String = Path.Combine(Path.GetTempPath(), "YSYF_B" & Now.Ticks & ".bak")
        ' x is created between the two backups and y after the second one. So fileA holds neither
        ' of them, and fileB holds x but not y.
        Dim x As String = "", y As String = ""
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   ' The two backups use ChkServer False and then True, and the two restores use
                   ' True and then False, so each backup path and each restore path runs once.
                   DataJob(Of USL.FrmDataBackup)(r, main, "数据备份BToolStripMenuItem", fileA, False)
                   x = NewSupplier()
                   DataJob(Of USL.FrmDataBackup)(r, main, "数据备份BToolStripMenuItem", fileB, True)
                   y = NewSupplier()
                   DataJob(Of USL.FrmDataRestore)(r, main, "数据恢复RToolStripMenuItem", fileA, True)
                   ' This check sits inside the run, straight after fileA is restored, because
                   ' restoring fileB afterwards brings x back.
                   Assert.False(New BLL.Provide().Exists(x))
                   DataJob(Of USL.FrmDataRestore)(r, main, "数据恢复RToolStripMenuItem", fileB, False)
               End Sub)

        ' Each backup records one "成功". Each restore records "确认" and then "成功", which is why
        ' DataJob waits for one extra caption on restores.
        Assert.Equal(New String() {"成功", "成功", "确认", "成功", "确认", "成功"}, ui.Captions.ToArray())
        ' The last restore is fileB, taken after x existed and before y did, so x is present and y
        ' is not.
        Assert.True(New BLL.Provide().Exists(x))
        Assert.False(New BLL.Provide().Exists(y))
    End Sub

    ''' <summary>单位信息设置保存的单位名称、电话、帐号出现在打印的付款单上</summary>
    <Fact>
    Public Sub CorpInf_IsShownOnPrintedPaymentSlip()
        ' The tick suffix makes the name unique, so Assert.Contains cannot match a name saved by
        ' an earlier run.
        Dim corp As String = "测试商贸" & Now.Ticks
        ' The supplier and its payment slip are written through the BLL before the UI starts. The
        ' returned order number is typed into the print dialog later.
        Dim orderID As String = NewPayment(NewSupplier())
        Dim text As String = ""
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   ' Saving the unit information is the only step that records a caption, the
                   ' single "成功" checked below.
                   Modal(Of USL.FrmCorpInf)(Sub() Tool(main, "单位信息设置EToolStripMenuItem").PerformClick(),
                                            Sub(f)
                                                UiRunner.Find(Of TextBox)(f, "TxtCorpName").Text = corp
                                                UiRunner.Find(Of TextBox)(f, "TxtCorpPhone").Text = "010-12345678"
                                                UiRunner.Find(Of TextBox)(f, "TxtCorpAccount").Text = "6222000011112222"
                                                UiRunner.Find(Of Button)(f, "BtnSave").PerformClick()
                                            End Sub)
                   ' Confirming the order number opens a report preview form. PreviewText reads
                   ' its text after this dialog has closed.
                   Modal(Of USL.FrmPrintOrder)(Sub() Tool(main, "查看单据LToolStripMenuItem").PerformClick(),
                                               Sub(f)
                                                   UiRunner.Find(Of TextBox)(f, "TxtOrderID").Text = orderID
                                                   UiRunner.Find(Of Button)(f, "BtnOk").PerformClick()
                                               End Sub)
                   text = PreviewText()
               End Sub)

        Assert.Equal(New String() {"成功"}, ui.Captions.ToArray())
        Assert.Contains(corp, text)
        Assert.Contains("010-12345678", text)
        Assert.Contains("6222000011112222", text)
    End Sub

    ''' <summary>锁定后不能关闭锁定窗口，登录密码解锁 (错误的密码见 ScreenTests)</summary>
    <Fact>
    Public Sub Lock_ClosingRefused_LoginPasswordUnlocks()
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   Modal(Of USL.FrmLockDialog)(Sub() Tool(main, "锁定软件LToolStripMenuItem").PerformClick(),
                                               Sub(f)
                                                   ' Closing is tried first. The form must still be
                                                   ' visible afterwards, which shows the lock window
                                                   ' refuses to close.
                                                   f.Close()
                                                   Assert.True(f.Visible)
                                                   ' The unlock password is read from the stored user
                                                   ' record, the same one OpenMain logs in with.
                                                   UiRunner.Find(Of TextBox)(f, "TxtPassword").Text = New BLL.Users().GetModel().UserPwd
                                                   UiRunner.Find(Of Button)(f, "BtnOk").PerformClick()
                                               End Sub)
                   ' The shared field of USL.VarModule is read by reflection with a Nothing
                   ' target, because it is not an instance member.
                   Assert.False(CBool(GetType(USL.FrmMain).Assembly.GetType("USL.VarModule").GetField("WhetherLockCompurter").GetValue(Nothing)))
               End Sub)

        ' Neither the refused close nor the unlock records any caption.
        Assert.Empty(ui.Captions)
    End Sub

    ''' <summary>两次新密码不一致时不保存，一致时保存新密码 (原密码错误见 ScreenTests)</summary>
    <Fact>
    Public Sub ChangePwd_ChecksRepeatedPassword_SavesNew()
        Dim users As New BLL.Users
        ' The original password is kept so the Finally block can write it back.
        Dim old As String = users.GetModel().UserPwd
        Dim saved As String = ""
        Dim ui As New UiRunner
        Try
            ui.Run(Sub(r)
                       Dim main As USL.FrmMain = OpenMain()
                       Modal(Of USL.FrmChangePwd)(Sub() Tool(main, "用户管理UToolStripMenuItem").PerformClick(),
                                                  Sub(f)
                                                      UiRunner.Find(Of TextBox)(f, "TxtOldPwd").Text = old
                                                      UiRunner.Find(Of TextBox)(f, "TxtNewPwd").Text = "新密码"
                                                      ' The repeated password differs, so this click must
                                                      ' leave the stored password unchanged and record
                                                      ' "警告".
                                                      UiRunner.Find(Of TextBox)(f, "TxtNewPwd2").Text = "新密码2"
                                                      UiRunner.Find(Of Button)(f, "BtnOk").PerformClick()
                                                      Assert.Equal(old, users.GetModel().UserPwd)
                                                      ' The same dialog is then given a matching repeat,
                                                      ' and the second click saves and records "成功".
                                                      UiRunner.Find(Of TextBox)(f, "TxtNewPwd2").Text = "新密码"
                                                      UiRunner.Find(Of Button)(f, "BtnOk").PerformClick()
                                                  End Sub)
                   End Sub)
            ' The saved value is read here, before Finally restores the old password.
            saved = users.GetModel().UserPwd
        Finally
            ' The old password is restored even if the run throws. Other tests log in with the
            ' stored password and expect the known value.
            Dim user As Model.Users = users.GetModel()
            user.UserPwd = old
            users.Update(user)
        End Try

        Assert.Equal(New String() {"警告", "成功"}, ui.Captions.ToArray())
        Assert.Equal("新密码", saved)
    End Sub

    ''' <summary>启动画面打开的注册窗口还开着时，帮助菜单的软件注册仍以对话框打开它</summary>
    <Fact>
    Public Sub Reg_FromMenu_WhileStartDialogIsOpen()
        Dim title As String = ""
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   ' My.MyProject.Forms is non-public and shared, so it is reached by reflection.
                   ' Reading its FrmReg property gives the default instance.
                   Dim forms As Object = GetType(USL.FrmMain).Assembly.GetType("USL.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                   Dim reg As Form = Member(Of Form)(forms, "FrmReg")
                   ' The registration form is shown modelessly, as if the start screen had left it
                   ' open.
                   reg.Show()
                   ' The menu must reuse that same instance as its modal dialog, which Assert.Same
                   ' checks. BtnNo then closes it.
                   Modal(Of USL.FrmReg)(Sub() Tool(main, "IndexToolStripMenuItem").PerformClick(),
                                        Sub(f)
                                            Assert.Same(reg, f)
                                            title = f.Text
                                            UiRunner.Find(Of Button)(f, "BtnNo").PerformClick()
                                        End Sub)
               End Sub)

        ' The title is read inside the dialog and checked after the run.
        Assert.Equal("未注册版本", title)
    End Sub

    ''' <summary>关于显示程序版本，联系我们显示联系方式</summary>
    <Fact>
    Public Sub AboutAndContact_ShowVersionAndContact()
        Dim version As String = ""
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   Modal(Of USL.FrmAboutBox)(Sub() Tool(main, "AboutToolStripMenuItem").PerformClick(),
                                             Sub(f)
                                                 version = UiRunner.Find(Of Label)(f, "LabelVersion").Text
                                                 UiRunner.Find(Of Button)(f, "OKButton").PerformClick()
                                             End Sub)
                   ' The contact item shows a message whose caption is "联系我们", the only caption
                   ' this test records.
                   Tool(main, "SearchToolStripMenuItem").PerformClick()
               End Sub)

        ' The label is expected to read "版本 " followed by the full assembly version of USL.
        Assert.Equal("版本 " & GetType(USL.FrmMain).Assembly.GetName().Version.ToString(), version)
        Assert.Equal(New String() {"联系我们"}, ui.Captions.ToArray())
    End Sub

    ''' <summary>标签右键菜单: 关闭、除此之外全部关闭、全部关闭；窗口菜单: 全部关闭、工具栏和状态栏</summary>
    <Fact>
    Public Sub Tabs_CloseCloseOthersCloseAll_AndBarToggles()
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   ' Designer components are read as properties by Member, including non-public
                   ' ones.
                   Dim tabs As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager = Member(Of DevExpress.XtraTabbedMdi.XtraTabbedMdiManager)(main, "XtraTabbedMdiManager1")
                   Dim menu As ContextMenuStrip = Member(Of ContextMenuStrip)(main, "MenuMdiChild")
                   ' Three children open: supplier, customer, supplier. Activating the middle one
                   ' makes it the target of the tab menu's close item.
                   Dim frms As Form() = OpenChildren(main, 3)
                   frms(1).Activate()
                   menu.Items("Menu_Close").PerformClick()
                   Assert.True(frms(1).IsDisposed)
                   ' Only the activated child is closed, leaving two tabs.
                   Assert.Equal(2, tabs.Pages.Count)

                   ' Two more children make four tabs. After "close all others" on frms(0), it
                   ' must be the single remaining page.
                   frms = OpenChildren(main, 2)
                   frms(0).Activate()
                   menu.Items("除此之外全部关闭MenuItem").PerformClick()
                   Assert.Same(frms(0), tabs.Pages.Single().MdiChild)

                   ' The tab menu's close-all is checked by page count. The window menu's
                   ' close-all is then checked by MdiChildren after two new children are opened.
                   menu.Items("全部关闭MenuItem").PerformClick()
                   Assert.Equal(0, tabs.Pages.Count)
                   OpenChildren(main, 2)
                   Tool(main, "CloseAllToolStripMenuItem").PerformClick()
                   Assert.Empty(main.MdiChildren)

                   Dim bar As ToolStrip = Member(Of ToolStrip)(main, "ToolStrip")
                   Dim status As StatusStrip = Member(Of StatusStrip)(main, "StatusStrip")
                   ' Each click toggles one bar. Or joins the two flags, so the assertion needs
                   ' both bars hidden.
                   Tool(main, "ToolBarToolStripMenuItem").PerformClick()
                   Tool(main, "StatusBarToolStripMenuItem").PerformClick()
                   Assert.False(bar.Visible Or status.Visible)
                   ' A second click on the toolbar item shows the toolbar again.
                   Tool(main, "ToolBarToolStripMenuItem").PerformClick()
                   Assert.True(bar.Visible)
               End Sub)

        Assert.Empty(ui.Captions)
    End Sub

    ''' <summary>万年历在标签中打开；它显示的页面和 F1 打开的操作说明随程序放在 USL.exe 旁边</summary>
    <Fact>
    Public Sub PerpetualCalendar_OpensAsTab_PageAndHelpShipWithProgram()
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim main As USL.FrmMain = OpenMain()
                   Tool(main, "万年历WToolStripMenuItem").PerformClick()
                   ' The calendar must be the active MDI child, which means it opened as a tab.
                   Assert.IsType(Of USL.FrmWNL)(main.ActiveMdiChild)
               End Sub)

        '程序所在的文件夹 (测试时程序集从影子副本加载，CodeBase 是原来的位置)
        Dim folder As String = Path.GetDirectoryName(New Uri(GetType(USL.FrmMain).Assembly.CodeBase).LocalPath)
        ' Both files are looked up in the folder found above, not in the shadow-copy folder.
        Assert.True(File.Exists(Path.Combine(folder, "PerpetualCalendar.htm")))
        Assert.True(File.Exists(Path.Combine(folder, "应收应付操作说明.doc")))
        Assert.Empty(ui.Captions)
    End Sub

#Region "界面操作"
    ''' <summary>用保存的密码登录，打开主窗体的默认实例</summary>
    Private Shared Function OpenMain() As USL.FrmMain
        ' A new login form is completed with the stored password. UiRunner.Open then returns the
        ' open FrmMain, the same lookup Modal uses to find its dialog.
        Dim login As New USL.FrmLoginForm
        login.Show()
        UiRunner.Find(Of TextBox)(login, "TxtPassword").Text = New BLL.Users().GetModel().UserPwd
        UiRunner.Find(Of Button)(login, "BtnOk").PerformClick()
        Return UiRunner.Open(Of USL.FrmMain)()
    End Function

    ''' <summary>从菜单打开数据备份或恢复窗体，选备份文件和"本机是数据库服务器"，执行并等它在自己的线程中做完</summary>
    Private Shared Sub DataJob(Of T As Form)(ByVal r As UiRunner, ByVal main As Form, ByVal menu As String, ByVal file As String, ByVal server As Boolean)
        ' The caption count is taken before the job, so the wait below counts only captions added
        ' by this job.
        Dim answered As Integer = r.Captions.Count
        Modal(Of T)(Sub() Tool(main, menu).PerformClick(),
                    Sub(f)
                        UiRunner.Find(Of Control)(f, "TxtFileName").Text = file
                        UiRunner.Find(Of CheckBox)(f, "ChkServer").Checked = server
                        Dim yes As Button = UiRunner.Find(Of Button)(f, "BtnYes")
                        yes.PerformClick()
                        ' 关闭会中止仍在运行的备份/恢复线程，所以等线程结束再关
                        Dim job As FieldInfo = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).First(Function(fi) fi.FieldType Is GetType(Threading.Thread))
                        ' The wait needs three things: BtnYes enabled again, one new caption for a
                        ' backup or two for a restore, and the thread finished. For example,
                        ' before restoring fileA two captions exist, so answered is 2 and the
                        ' count must reach 4.
                        Assert.True(r.WaitFor(Function() yes.Enabled AndAlso r.Captions.Count > answered + If(TypeOf f Is USL.FrmDataRestore, 1, 0) AndAlso Not CType(job.GetValue(f), Threading.Thread).IsAlive))
                        ' The form is closed only after the wait, so closing cannot cut the job
                        ' short.
                        UiRunner.Find(Of Button)(f, "BtnClose").PerformClick()
                    End Sub)
    End Sub

    ''' <summary>从基础菜单打开 count 个供应商/客户信息窗体 (标签)</summary>
    Private Shared Function OpenChildren(ByVal main As Form, ByVal count As Integer) As Form()
        Dim opened As New List(Of Form)
        For i As Integer = 1 To count
            ' Odd i opens a supplier form and even i a customer form. For example, count 3 opens
            ' supplier, customer, supplier.
            Tool(main, If(i Mod 2 = 1, "供应商信息GToolStripMenuItem", "客户信息CToolStripMenuItem")).PerformClick()
            ' The form just opened is taken as the active MDI child right after the click.
            opened.Add(main.ActiveMdiChild)
        Next
        Return opened.ToArray()
    End Function

    ''' <summary>已有的供应商 (供应商信息里输入的)，返回编号</summary>
    Private Shared Function NewSupplier() As String
        Dim bll As New BLL.Provide
        ' GetMaxId provides the new ID. Every text field is given an empty string and ShouldPay is
        ' zero.
        Dim id As String = bll.GetMaxId()
        bll.Add(New Model.Provide With {.ProvideID = id, .ProvideName = "供应商" & id, .LinkMan = "", .Phone = "", .Fax = "", .Mobile = "", .Address = "", .Remark = "", .ShouldPay = 0D})
        Return id
    End Function

    ''' <summary>已有的采购付款单 (采购付款单里输入的)，返回单据编号</summary>
    Private Shared Function NewPayment(ByVal supplier As String) As String
        Dim bll As New BLL.ProvideMoney
        ' The order number comes from the "WareInPayMaxID" parameter, while the record ID comes
        ' from ProvideMoney's own GetMaxID. The slip is for 50 and dated today.
        Dim orderID As String = New BLL.Parameter().GetMaxId("WareInPayMaxID")
        bll.Add(New Model.ProvideMoney With {.ID = bll.GetMaxID(), .OrderID = orderID, .ParentOrderID = "", .ProvideID = supplier, .MoneyDate = Today,
                                              .PayMoneyMan = "", .ReceiptMoneyMan = "", .Money = 50D, .PayType = "", .PayTicketID = "", .OrderType = 1, .Remark = "", .ComeAndGoShouldMoney = "0"})
        Return orderID
    End Function

    ''' <summary>窗体上各工具条/菜单条 (含下拉菜单) 中名为 name 的项</summary>
    Private Shared Function Tool(ByVal owner As Control, ByVal name As String) As ToolStripItem
        ' Only ToolStrips directly in owner.Controls are searched; MenuStrip and StatusStrip count
        ' as ToolStrips. Single throws if the name is missing or appears twice.
        Dim items As IEnumerable(Of ToolStripItem) = owner.Controls.OfType(Of ToolStrip)().SelectMany(Function(s) AllItems(s.Items))
        Return items.Single(Function(i) i.Name = name)
    End Function

    Private Shared Function AllItems(ByVal list As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        ' Each item is followed, depth-first, by all items under its drop-down. Items without a
        ' drop-down contribute only themselves.
        Return list.Cast(Of ToolStripItem)().SelectMany(Function(i) {i}.Concat(If(TypeOf i Is ToolStripDropDownItem, AllItems(CType(i, ToolStripDropDownItem).DropDownItems), {})))
    End Function

    ''' <summary>窗体的私有成员 (设计器中的组件)</summary>
    Private Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        ' The property is looked up by name on the runtime type, public or not, and its value is
        ' cast to T.
        Return CType(owner.GetType().GetProperty(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    ''' <summary>执行 open (它以模式对话框打开 T)，对话框出现后在其中执行 act</summary>
    Private Shared Sub Modal(Of T As Form)(ByVal open As Action, ByVal act As Action(Of T))
        Dim failure As Exception = Nothing
        ' ShowDialog inside open() runs its own message loop, so this 100 ms timer keeps ticking
        ' on the UI thread while open() is blocked.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f As T = UiRunner.Open(Of T)()
                                   ' Until a form of type T is open, the tick does nothing and
                                   ' polls again.
                                   If f Is Nothing Then Return
                                   ' The timer stops before act runs, so a dialog that act opens
                                   ' cannot start act a second time.
                                   timer.Stop()
                                   Try
                                       act(f)
                                   Catch ex As Exception
                                       ' The exception is kept rather than thrown inside the modal
                                       ' loop. It is rethrown once open() has returned.
                                       failure = ex
                                   End Try
                                   ' If act left the dialog open, disposing it ends ShowDialog so
                                   ' that open() can return.
                                   If f.Visible Then f.Dispose()
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>最后打开的打印预览中的全部文字</summary>
    Private Shared Function PreviewText() As String
        ' Last picks the most recently opened form named PreviewForm, and throws if none is open.
        Dim preview As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "PreviewForm")
        ' The preview's private "pages" field is read and each page's items are joined with "|".
        ' Values from neighbouring cells therefore read like "|25.00|10.00|".
        Dim pages As IEnumerable = CType(preview.GetType().GetField("pages", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(preview), IEnumerable)
        Return String.Join("|", pages.Cast(Of DevExpress.XtraReports.UI.ReportPage)().SelectMany(Function(p) p.Items).Select(Function(i) i.Text))
    End Function
#End Region
End Class
