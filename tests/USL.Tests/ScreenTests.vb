Imports System.Data
Imports MELSALIN

''' <summary>菜单打开的界面: 软件注册、供应商/客户信息、采购员、修改密码、锁定、单位信息、数据恢复、修改单据</summary>
<Collection("db")>
Public Class ScreenTests

    ''' <summary>
    ''' The registration form is driven on the shared UI thread. After the refused serial the form
    ''' must still be visible, the whole text must be selected so it can be typed again, and exactly
    ''' one box titled "失败" must have been answered.
    ''' </summary>
    <Fact>
    Public Sub Reg_WrongSerial_IsRefusedAndNotStored()
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim reg As New USL.FrmReg
                   reg.Show()
                   Dim sn As TextBox = UiRunner.Find(Of TextBox)(reg, "TxtUserSn")
                   '序列号只含十六进制字符，这个一定不对
                   sn.Text = "ZZZZZ-ZZZZZ-ZZZZZ-ZZZZZ"
                   UiRunner.Find(Of Button)(reg, "BtnYes").PerformClick()
                   Assert.True(reg.Visible)
                   '拒绝时选中输入的序列号以便重新输入 (出错时不会)
                   Assert.Equal(sn.Text.Length, sn.SelectionLength)
               End Sub)

        Assert.Equal(New String() {"失败"}, ui.Captions.ToArray())
        ' After a refusal no ClientParameter row may exist for this computer's ID, so GetModel
        ' must return Nothing; a stored serial makes this assertion fail.
        Assert.Null(New BLL.ClientParameter().GetModel(New BLL.Users().GetComputerID()))
    End Sub

    <Fact>
    Public Sub Provide_SavedSupplier_IsListedByPurchaseForm()
        ' Now.Ticks makes the name unique on each run against the shared "db" collection database,
        ' so GetProvideID cannot hit rows left by earlier runs.
        Dim name As String = "测试供应商" & Now.Ticks
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   ' SaveParty returns the ID the supplier form assigned, and the test sets that
                   ' ID as the purchase form's lookup EditValue. Both the lookup text and TxtName
                   ' must then show the new name, so the purchase form must read the supplier list
                   ' after the save.
                   Dim id As String = SaveParty(New USL.FrmProvide, name, "TxtShouldPay")
                   Dim wareIn As New USL.FrmWareIn
                   wareIn.Show()
                   Dim lookup As DevExpress.XtraEditors.LookUpEdit = UiRunner.Find(Of DevExpress.XtraEditors.LookUpEdit)(wareIn, "CboProvide")
                   lookup.EditValue = id
                   Assert.Equal(name, lookup.Text)
                   Assert.Equal(name, UiRunner.Find(Of TextBox)(wareIn, "TxtName").Text)
               End Sub)

        Assert.Equal(New String() {"成功"}, ui.Captions.ToArray())
        Dim bll As New BLL.Provide
        ' The balance typed as "120.5" in SaveParty must come back as the decimal 120.5. The row
        ' is found by name here, not by the ID read from the form.
        Assert.Equal(120.5D, bll.GetModel(bll.GetProvideID(name)).ShouldPay)
    End Sub

    <Fact>
    Public Sub Customer_SavedCustomer_IsListedBySalesForm()
        Dim name As String = "测试客户" & Now.Ticks
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   ' This follows the supplier test's path with the customer form, its
                   ' TxtShouldReceipt balance box and the sales form's CboCustomer lookup.
                   Dim id As String = SaveParty(New USL.FrmCustomer, name, "TxtShouldReceipt")
                   Dim wareOut As New USL.FrmWareOut
                   wareOut.Show()
                   Dim lookup As DevExpress.XtraEditors.LookUpEdit = UiRunner.Find(Of DevExpress.XtraEditors.LookUpEdit)(wareOut, "CboCustomer")
                   lookup.EditValue = id
                   Assert.Equal(name, lookup.Text)
               End Sub)

        Assert.Equal(New String() {"成功"}, ui.Captions.ToArray())
        Dim bll As New BLL.Customer
        Assert.Equal(120.5D, bll.GetModel(bll.GetCustomerID(name)).ShouldReceipt)
    End Sub

    <Fact>
    Public Sub Party_DuplicateName_IsRefused()
        Dim name As String = "重名供应商" & Now.Ticks
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   ' The first save of this name succeeds. A second supplier form then tries to
                   ' add the same name; it must answer with a warning and keep ToolSave enabled,
                   ' so it is still in add mode.
                   SaveParty(New USL.FrmProvide, name, "TxtShouldPay")
                   Dim frm As New USL.FrmProvide
                   frm.Show()
                   Dim tools As ToolStrip = UiRunner.Find(Of ToolStrip)(frm, "ToolStrip1")
                   tools.Items("ToolAdd").PerformClick()
                   UiRunner.Find(Of TextBox)(frm, "TxtName").Text = name
                   tools.Items("ToolSave").PerformClick()
                   '没有保存，仍在添加状态
                   Assert.True(tools.Items("ToolSave").Enabled)
               End Sub)

        Assert.Equal(New String() {"成功", "警告"}, ui.Captions.ToArray())
        ' Selecting on ProvideName over all suppliers must find a single row, which shows the
        ' second save wrote nothing.
        Assert.Single(New BLL.Provide().GetAllList().Tables(0).Select("ProvideName = '" & name & "'"))
    End Sub

    <Fact>
    Public Sub EditOrder_UnknownNumber_TellsNotFound()
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim frm As New USL.FrmEditOrder
                   frm.Show()
                   ' The number has a document-like prefix and length but is not stored, so the
                   ' edit form must warn once and stay open.
                   UiRunner.Find(Of TextBox)(frm, "TxtOrderID").Text = "CK99999999999"
                   UiRunner.Find(Of Button)(frm, "BtnOk").PerformClick()
                   Assert.True(frm.Visible)
               End Sub)

        Assert.Equal(New String() {"警告"}, ui.Captions.ToArray())
    End Sub

    <Fact>
    Public Sub WareInMan_AddedName_IsListedByPurchaseForm()
        Dim name As String = "采购员" & Now.Ticks
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   ' Adding a buyer and closing with BtnClose must give DialogResult.OK. A
                   ' purchase form opened afterwards must list the name among TxtEventMan's items,
                   ' and no message box may appear at any step.
                   Dim man As New USL.FrmWareInMan
                   man.Show()
                   UiRunner.Find(Of TextBox)(man, "TxtName").Text = name
                   UiRunner.Find(Of Button)(man, "BtnAdd").PerformClick()
                   UiRunner.Find(Of Button)(man, "BtnClose").PerformClick()
                   Assert.Equal(DialogResult.OK, man.DialogResult)
                   Dim wareIn As New USL.FrmWareIn
                   wareIn.Show()
                   Assert.Contains(name, UiRunner.Find(Of DevExpress.XtraEditors.ComboBoxEdit)(wareIn, "TxtEventMan").Properties.Items.Cast(Of Object)().Select(Function(x) x.ToString()))
               End Sub)

        Assert.Empty(ui.Captions)
    End Sub

    <Fact>
    Public Sub ChangePwd_WrongOldPassword_KeepsPassword()
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim frm As New USL.FrmChangePwd
                   frm.Show()
                   ' With a wrong old password the form must warn and stay open. The final check
                   ' trims the stored password and expects it to be empty, so the new value "new"
                   ' was not written.
                   UiRunner.Find(Of TextBox)(frm, "TxtOldPwd").Text = "不对的密码"
                   UiRunner.Find(Of TextBox)(frm, "TxtNewPwd").Text = "new"
                   UiRunner.Find(Of TextBox)(frm, "TxtNewPwd2").Text = "new"
                   UiRunner.Find(Of Button)(frm, "BtnOk").PerformClick()
                   Assert.True(frm.Visible)
               End Sub)

        Assert.Equal(New String() {"警告"}, ui.Captions.ToArray())
        Assert.Equal("", New BLL.Users().GetModel().UserPwd.Trim)
    End Sub

    <Fact>
    Public Sub LockDialog_StaysUntilThePasswordIsGiven()
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim frm As New USL.FrmLockDialog
                   frm.Show()
                   ' One dialog instance is tried twice. A wrong password leaves it visible after
                   ' one "解锁失败" box. The stored password, read through BLL.Users, then hides it
                   ' without any further box.
                   Dim pwd As TextBox = UiRunner.Find(Of TextBox)(frm, "TxtPassword")
                   pwd.Text = "不对的密码"
                   UiRunner.Find(Of Button)(frm, "BtnOk").PerformClick()
                   Assert.True(frm.Visible)
                   pwd.Text = New BLL.Users().GetModel().UserPwd
                   UiRunner.Find(Of Button)(frm, "BtnOk").PerformClick()
                   Assert.False(frm.Visible)
               End Sub)

        Assert.Equal(New String() {"解锁失败"}, ui.Captions.ToArray())
    End Sub

    <Fact>
    Public Sub CorpInf_SavesWhatThePrintedDocumentsShow()
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim frm As New USL.FrmCorpInf
                   frm.Show()
                   UiRunner.Find(Of TextBox)(frm, "TxtCorpName").Text = "示例商贸公司"
                   UiRunner.Find(Of TextBox)(frm, "TxtCorpAccount").Text = "6222"
                   ' Both values are read back through BLL.Parameter and compared after Trim, so
                   ' padding in the stored columns does not affect the check.
                   UiRunner.Find(Of Button)(frm, "BtnSave").PerformClick()
               End Sub)

        Assert.Equal(New String() {"成功"}, ui.Captions.ToArray())
        Dim corp As Model.Parameter = New BLL.Parameter().GetModel()
        Assert.Equal("示例商贸公司", corp.CorpName.Trim)
        Assert.Equal("6222", corp.CorpAccount.Trim)
    End Sub

    <Fact>
    Public Sub DataRestore_BringsBackTheBackup()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "ysyf" & Now.Ticks & ".bak")
        ' The backup is taken before the supplier is added. After the restore, GetProvideID must
        ' return an empty string for that name, which shows the data was replaced by the backup.
        Assert.True(New BLL.DataBase().BackUp(file))
        Dim name As String = "备份后" & Now.Ticks
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   SaveParty(New USL.FrmProvide, name, "TxtShouldPay")
                   Dim frm As New USL.FrmDataRestore
                   frm.Show()
                   UiRunner.Find(Of DevExpress.XtraEditors.ButtonEdit)(frm, "TxtFileName").Text = file
                   Dim yes As Button = UiRunner.Find(Of Button)(frm, "BtnYes")
                   yes.PerformClick()
                   ' WaitFor pumps messages until BtnYes is enabled again and three boxes have
                   ' been answered, bounded by its 30-second default. The expected order is
                   ' success, confirmation, success.
                   Assert.True(r.WaitFor(Function() yes.Enabled AndAlso ui.Captions.Count = 3), "恢复没有结束")
               End Sub)

        Assert.Equal(New String() {"成功", "确认", "成功"}, ui.Captions.ToArray())
        Assert.Equal("", New BLL.Provide().GetProvideID(name))
    End Sub

    ''' <summary>在供应商/客户信息窗体中添加一个期初余额为 120.5 的单位并保存，返回它的编号</summary>
    Private Shared Function SaveParty(ByVal frm As Form, ByVal name As String, ByVal balanceBox As String) As String
        ' The caller passes a fresh, unshown supplier or customer form. balanceBox names that
        ' form's balance box, TxtShouldPay or TxtShouldReceipt. TxtID is read after ToolSave so
        ' the returned ID is the one the save produced. The form stays open and is disposed when
        ' Run ends.
        frm.Show()
        Dim tools As ToolStrip = UiRunner.Find(Of ToolStrip)(frm, "ToolStrip1")
        tools.Items("ToolAdd").PerformClick()
        UiRunner.Find(Of TextBox)(frm, "TxtName").Text = name
        UiRunner.Find(Of TextBox)(frm, "TxtLinkMan").Text = "张三"
        UiRunner.Find(Of TextBox)(frm, balanceBox).Text = "120.5"
        tools.Items("ToolSave").PerformClick()
        Return UiRunner.Find(Of TextBox)(frm, "TxtID").Text
    End Function
End Class
