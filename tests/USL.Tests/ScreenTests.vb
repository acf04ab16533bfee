Imports System.Data
Imports MELSALIN

''' <summary>菜单打开的界面: 软件注册、供应商信息、客户信息、修改单据</summary>
<Collection("db")>
Public Class ScreenTests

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
        Assert.Null(New BLL.ClientParameter().GetModel(New BLL.Users().GetComputerID()))
    End Sub

    <Fact>
    Public Sub Provide_SavedSupplier_IsListedByPurchaseForm()
        Dim name As String = "测试供应商" & Now.Ticks
        Dim ui As New UiRunner
        ui.Run(Sub(r)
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
        Assert.Equal(120.5D, bll.GetModel(bll.GetProvideID(name)).ShouldPay)
    End Sub

    <Fact>
    Public Sub Customer_SavedCustomer_IsListedBySalesForm()
        Dim name As String = "测试客户" & Now.Ticks
        Dim ui As New UiRunner
        ui.Run(Sub(r)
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
        Assert.Single(New BLL.Provide().GetAllList().Tables(0).Select("ProvideName = '" & name & "'"))
    End Sub

    <Fact>
    Public Sub EditOrder_UnknownNumber_TellsNotFound()
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim frm As New USL.FrmEditOrder
                   frm.Show()
                   UiRunner.Find(Of TextBox)(frm, "TxtOrderID").Text = "CK99999999999"
                   UiRunner.Find(Of Button)(frm, "BtnOk").PerformClick()
                   Assert.True(frm.Visible)
               End Sub)

        Assert.Equal(New String() {"警告"}, ui.Captions.ToArray())
    End Sub

    ''' <summary>在供应商/客户信息窗体中添加一个期初余额为 120.5 的单位并保存，返回它的编号</summary>
    Private Shared Function SaveParty(ByVal frm As Form, ByVal name As String, ByVal balanceBox As String) As String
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
