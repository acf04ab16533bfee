' Fills a printable order report just before it prints, for one of four order kinds: purchase
' receipt, purchase return, sales issue or sales return. The BeforePrint handler reads the public
' OrderID and OrderType fields, so callers must set both before printing. It first writes the
' company header from the parameter record. It then loads the order and its supplier or customer,
' relabels the captions for that order kind, and fills the payment block. Finally it copies each
' detail line into DataSet1's first table and adds amount times price into a total, shown both as
' a figure and in capital numerals.
Imports MELSALIN.Common
Public Class RptWareInOut

#Region " 自动代码 "

    ''' <summary>
    ''' The designer's InitializeComponent runs here, before any BeforePrint handling fills the
    ''' report's text boxes and labels.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Serves as the key for GetModel and as the value in the detail-table filter. It defaults to
    ''' an empty string when a caller sets nothing.
    ''' </summary>
    Public OrderID As String = "" '单号
    ''' <summary>
    ''' Has no initializer, so an unset field holds 0, which is WareIn. A report printed without
    ''' setting it is laid out as a purchase receipt.
    ''' </summary>
    Public OrderType As OrderTypeEnum '单据类型
    ''' <summary>
    ''' 单据类型
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum OrderTypeEnum
        ''' <summary>
        ''' Members take the implicit values 0 to 3 in this order, and the Select Case below tests
        ''' them by name.
        ''' </summary>
        WareIn '入库单
        WareInBack '入库退货单
        WareOut '出库单
        WareOutBack '出库退货单
    End Enum

    ''' <summary>
    ''' All four branches follow one pattern: load the header model, look up the counterparty, set
    ''' captions and text, then copy the detail rows. Only the captions, the counterparty source,
    ''' the detail business class and the sign of the running balance differ.
    ''' </summary>
    Private Sub RptWareInOutST_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint

        Dim BProvide As New MELSALIN.BLL.Provide
        Dim MProvide As New MELSALIN.Model.Provide
        Dim BCustomer As New MELSALIN.BLL.Customer
        Dim MCustomer As New MELSALIN.Model.Customer
        ' Reads the parameter record once; it supplies every company header field and the logo.
        Dim MParameter As MELSALIN.Model.Parameter = New MELSALIN.BLL.Parameter().GetModel

        ' A blank company name leaves the designer's title text in place instead of printing an
        ' empty title.
        If MParameter.CorpName.Trim <> "" Then
            '报表标题
            TxtCorpName.Text = MParameter.CorpName.Trim
        End If
        TxtCorpPhone.Text = MParameter.CorpPhone.Trim '公司电话
        TxtCorpFax.Text = MParameter.CorpFax.Trim '公司传真
        TxtCorpAddress.Text = MParameter.CorpAddress.Trim '公司地址
        XrPictureBox1.Image = ConvertObject.GetImage(MParameter.Logo) 'Logo

        '开始赋值
        Dim SumMoney As Decimal
        ' The running total is shared by whichever branch runs. If OrderType matches no case, no
        ' rows are added and the total prints as zero.
        SumMoney = 0
        Select Case Me.OrderType
            ' This branch changes no title, order-number, date or person captions, so the
            ' designer's default captions are the purchase-receipt wording.
            Case Is = OrderTypeEnum.WareIn '入库单
                Dim BWareIn As New MELSALIN.BLL.WareIn
                Dim MWareIn As MELSALIN.Model.WareIn
                MWareIn = BWareIn.GetModel(OrderID)
                With MWareIn
                    ' The supplier is found through the order's ProvideID; the receipt and the
                    ' purchase return both take their counterparty from the supplier model.
                    MProvide = BProvide.GetModel(.ProvideID)
                    ' The two leading spaces pad the value away from its caption cell; the same
                    ' padding is used in every branch.
                    TxtObject.Text = "  " + MProvide.ProvideName.Trim '供应商名称
                    TxtLinkMan.Text = "  " + MProvide.LinkMan.Trim
                    TxtPhone.Text = "  " + MProvide.Phone.Trim
                    TxtFax.Text = "  " + MProvide.Fax.Trim
                    TxtMobile.Text = "  " + MProvide.Mobile.Trim
                    TxtAddress.Text = "  " + MProvide.Address.Trim

                    TxtEventID.Text = .OrderID.Trim '单号
                    TxtDateEvent.Text = "  " + Format(.OrderDate, "yyyy-MM-dd")
                    TxtEventMan.Text = "  " + .OrderMan.Trim '采购人
                    TxtShouldMan.Text = "￥" + Format(.ShouldMoney, "0.00") '应付款
                    TxtRemark.Text = .Remark.Trim '备注

                    LblMoney1.Text = "往来应付款"
                    LblMoney2.Text = "本次应付款"
                    LblMoney3.Text = "本次实付款"
                    LblMoney4.Text = "累计应付款"
                    ' ComeAndGoShouldMoney is a string. When it is blank, the four money text
                    ' boxes are not set at all and keep their designer text.
                    If .ComeAndGoShouldMoney.Trim <> "" Then
                        txtMoney1.Text = "￥" + .ComeAndGoShouldMoney
                        txtMoney2.Text = "￥" + .ShouldMoney.ToString("0.00")
                        txtMoney3.Text = "￥" + .FirstMoney.ToString("0.00")
                        ' Running payable is the prior balance plus this order's payable minus the
                        ' amount paid now. For example, prior 100.00, payable 50.00 and paid 30.00
                        ' give 120.00.
                        txtMoney4.Text = "￥" + (System.Convert.ToDecimal(.ComeAndGoShouldMoney) + .ShouldMoney - .FirstMoney).ToString("0.00")
                    End If
                End With
                ' Single quotes in OrderID are doubled so the value stays inside the quoted filter
                ' literal. For example, O'1 becomes the filter OrderID='O''1'.
                Dim TableWareInDetail As DataTable = New MELSALIN.BLL.WareInDetail().GetList("OrderID='" & Replace(OrderID, "'", "''") & "'").Tables(0)
                For Each Row As DataRow In TableWareInDetail.Rows
                    ' NewRow gives a detached row with the report table's columns; it appears in
                    ' the report only after Rows.Add.
                    Dim NewRow As DataRow = DataSet1.Tables(0).NewRow '在报表中建立一个新行
                    NewRow("WareID") = Row("WareID").ToString.Trim
                    NewRow("WareName") = Row("WareName").ToString.Trim
                    NewRow("Unit") = Row("Unit").ToString.Trim
                    NewRow("Material") = Row("Material").ToString.Trim
                    NewRow("Spec") = Row("Spec").ToString.Trim
                    ' Price is stored as text with exactly two decimals, so 12.5 prints as 12.50.
                    NewRow("Price") = System.Convert.ToDecimal(Row("Price")).ToString("0.00")
                    NewRow("Amount") = Row("Amount").ToString.Trim '数量
                    ' Amount and Price are object values multiplied with late binding, and the
                    ' line total is stored unformatted. For example, 3 times 12.5 is stored as
                    ' 37.5.
                    NewRow("SumMoney") = (Row("Amount") * Row("Price")).ToString.Trim '总价

                    ' The unrounded line totals are summed; rounding happens once, after all
                    ' branches.
                    SumMoney = SumMoney + Row("Amount") * Row("Price")
                    DataSet1.Tables(0).Rows.Add(NewRow) '在报表中添加此新行
                Next

            Case Is = OrderTypeEnum.WareInBack '入库退货单
                Dim BWareInBack As New MELSALIN.BLL.WareInBack
                Dim MWareInBack As MELSALIN.Model.WareInBack
                MWareInBack = BWareInBack.GetModel(OrderID)
                With MWareInBack

                    ' A purchase return reuses the supplier layout and replaces only the title and
                    ' the header captions with return wording.
                    LblTitle.Text = "采 购 退 货 单"
                    LblEventID.Text = "退货单号："
                    LblDateEvent.Text = "退货日期"
                    LblEventMan.Text = "退  货  人"
                    LblShouldMan.Text = "应  退  款"

                    MProvide = BProvide.GetModel(.ProvideID)
                    TxtObject.Text = "  " + MProvide.ProvideName.Trim '供应商名称
                    TxtLinkMan.Text = "  " + MProvide.LinkMan.Trim
                    TxtPhone.Text = "  " + MProvide.Phone.Trim
                    TxtFax.Text = "  " + MProvide.Fax.Trim
                    TxtMobile.Text = "  " + MProvide.Mobile.Trim
                    TxtAddress.Text = "  " + MProvide.Address.Trim

                    TxtEventID.Text = .OrderID.Trim '单号
                    TxtDateEvent.Text = "  " + Format(.OrderDate, "yyyy-MM-dd")
                    TxtEventMan.Text = "  " + .OrderMan.Trim '采购人
                    TxtShouldMan.Text = "￥" + Format(.ShouldMoney, "0.00") '应付款
                    TxtRemark.Text = .Remark.Trim '备注

                    LblMoney1.Text = "往来应付款"
                    LblMoney2.Text = "本次应退款"
                    LblMoney3.Text = "本次实退款"
                    LblMoney4.Text = "累计应付款"
                    If .ComeAndGoShouldMoney.Trim <> "" Then
                        txtMoney1.Text = "￥" + .ComeAndGoShouldMoney
                        txtMoney2.Text = "￥" + .ShouldMoney.ToString("0.00")
                        txtMoney3.Text = "￥" + .FirstMoney.ToString("0.00")
                        ' A return reduces what is owed to the supplier, so the signs flip. For
                        ' example, prior 100.00, refund due 50.00 and refund received 30.00 give
                        ' 80.00.
                        txtMoney4.Text = "￥" + (System.Convert.ToDecimal(.ComeAndGoShouldMoney) - .ShouldMoney + .FirstMoney).ToString("0.00")
                    End If

                End With
                ' Detail lines come from the purchase-return detail table, using the same
                ' quoted-filter form as the receipt branch.
                Dim TableWareInDetail As DataTable = New MELSALIN.BLL.WareInBackDetail().GetList("OrderID='" & Replace(OrderID, "'", "''") & "'").Tables(0)
                For Each Row As DataRow In TableWareInDetail.Rows
                    Dim NewRow As DataRow = DataSet1.Tables(0).NewRow '在报表中建立一个新行
                    NewRow("WareID") = Row("WareID").ToString.Trim
                    NewRow("WareName") = Row("WareName").ToString.Trim
                    NewRow("Unit") = Row("Unit").ToString.Trim
                    NewRow("Material") = Row("Material").ToString.Trim
                    NewRow("Spec") = Row("Spec").ToString.Trim
                    NewRow("Price") = System.Convert.ToDecimal(Row("Price")).ToString("0.00")
                    NewRow("Amount") = Row("Amount").ToString.Trim '数量
                    NewRow("SumMoney") = (Row("Amount") * Row("Price")).ToString.Trim '总价

                    SumMoney = SumMoney + Row("Amount") * Row("Price")
                    DataSet1.Tables(0).Rows.Add(NewRow) '在报表中添加此新行
                Next

            Case Is = OrderTypeEnum.WareOut '出库单
                Dim BWareOut As New MELSALIN.BLL.WareOut
                Dim MWareOut As MELSALIN.Model.WareOut
                MWareOut = BWareOut.GetModel(OrderID)
                With MWareOut
                    ' Sales orders name a customer rather than a supplier, so the counterparty
                    ' caption changes along with the title and header captions.
                    LblObject.Text = "客       户"
                    LblTitle.Text = "商 品 销 售 单"
                    LblEventID.Text = "销售单号："
                    LblDateEvent.Text = "销售日期"
                    LblEventMan.Text = "销  售  人"
                    LblShouldMan.Text = "收  货  人"

                    ' The customer is found through the order's CustomerID and fills the same six
                    ' contact text boxes the supplier branches use.
                    MCustomer = BCustomer.GetModel(.CustomerID)
                    TxtObject.Text = "  " + MCustomer.CustomerName.Trim '客户名称
                    TxtLinkMan.Text = "  " + MCustomer.LinkMan.Trim
                    TxtPhone.Text = "  " + MCustomer.Phone.Trim
                    TxtFax.Text = "  " + MCustomer.Fax.Trim
                    TxtMobile.Text = "  " + MCustomer.Mobile.Trim
                    TxtAddress.Text = "  " + MCustomer.Address.Trim

                    TxtEventID.Text = .OrderID.Trim '单号
                    TxtDateEvent.Text = "  " + Format(.OrderDate, "yyyy-MM-dd")
                    TxtEventMan.Text = "  " + .OrderMan.Trim '销售人
                    ' In this branch the ShouldMan cell holds the PayMoneyMan text, not a money
                    ' amount; the caption set above matches this.
                    TxtShouldMan.Text = .PayMoneyMan.Trim '付款人
                    TxtRemark.Text = .Remark.Trim '备注

                    LblMoney1.Text = "往来应收款"
                    LblMoney2.Text = "本次应收款"
                    LblMoney3.Text = "本次实收款"
                    LblMoney4.Text = "累计应收款"
                    If .ComeAndGoShouldMoney.Trim <> "" Then
                        txtMoney1.Text = "￥" + .ComeAndGoShouldMoney
                        txtMoney2.Text = "￥" + .ShouldMoney.ToString("0.00")
                        txtMoney3.Text = "￥" + .FirstMoney.ToString("0.00")
                        ' Running receivable is the prior balance plus this sale's receivable
                        ' minus the amount received now. For example, 200.00 + 80.00 − 50.00 gives
                        ' 230.00.
                        txtMoney4.Text = "￥" + (System.Convert.ToDecimal(.ComeAndGoShouldMoney) + .ShouldMoney - .FirstMoney).ToString("0.00")
                    End If
                End With
                Dim TableWareInDetail As DataTable = New MELSALIN.BLL.WareOutDetail().GetList("OrderID='" & Replace(OrderID, "'", "''") & "'").Tables(0)
                For Each Row As DataRow In TableWareInDetail.Rows
                    Dim NewRow As DataRow = DataSet1.Tables(0).NewRow '在报表中建立一个新行
                    NewRow("WareID") = Row("WareID").ToString.Trim
                    NewRow("WareName") = Row("WareName").ToString.Trim
                    NewRow("Unit") = Row("Unit").ToString.Trim
                    NewRow("Material") = Row("Material").ToString.Trim
                    NewRow("Spec") = Row("Spec").ToString.Trim
                    NewRow("Price") = System.Convert.ToDecimal(Row("Price")).ToString("0.00")
                    NewRow("Amount") = Row("Amount").ToString.Trim '数量
                    NewRow("SumMoney") = (Row("Amount") * Row("Price")).ToString.Trim '总价

                    SumMoney = SumMoney + Row("Amount") * Row("Price")
                    DataSet1.Tables(0).Rows.Add(NewRow) '在报表中添加此新行
                Next

            Case Is = OrderTypeEnum.WareOutBack '出库退货单
                Dim BWareOutBack As New MELSALIN.BLL.WareOutBack
                Dim MWareOutBack As MELSALIN.Model.WareOutBack
                MWareOutBack = BWareOutBack.GetModel(OrderID)
                With MWareOutBack
                    ' A sales return keeps the customer layout and swaps in return wording for the
                    ' title and header captions.
                    LblObject.Text = "客       户"
                    LblTitle.Text = "销 售 退 货 单"
                    LblEventID.Text = "退货单号："
                    LblDateEvent.Text = "退货日期"
                    LblEventMan.Text = "退  货  人"
                    LblShouldMan.Text = "应  退  款"

                    MCustomer = BCustomer.GetModel(.CustomerID)
                    TxtObject.Text = "  " + MCustomer.CustomerName.Trim '客户名称
                    TxtLinkMan.Text = "  " + MCustomer.LinkMan.Trim
                    TxtPhone.Text = "  " + MCustomer.Phone.Trim
                    TxtFax.Text = "  " + MCustomer.Fax.Trim
                    TxtMobile.Text = "  " + MCustomer.Mobile.Trim
                    TxtAddress.Text = "  " + MCustomer.Address.Trim

                    TxtEventID.Text = .OrderID.Trim '单号
                    TxtDateEvent.Text = "  " + Format(.OrderDate, "yyyy-MM-dd")
                    TxtEventMan.Text = "  " + .OrderMan.Trim '销售人
                    ' Unlike the sales branch, this cell again shows a money figure, the refund
                    ' due, formatted to two decimals.
                    TxtShouldMan.Text = "￥" + Format(.ShouldMoney, "0.00") '应退款
                    TxtRemark.Text = .Remark.Trim '备注

                    LblMoney1.Text = "往来应收款"
                    LblMoney2.Text = "本次应退款"
                    LblMoney3.Text = "本次实退款"
                    LblMoney4.Text = "累计应收款"
                    If .ComeAndGoShouldMoney.Trim <> "" Then
                        txtMoney1.Text = "￥" + .ComeAndGoShouldMoney
                        txtMoney2.Text = "￥" + .ShouldMoney.ToString("0.00")
                        txtMoney3.Text = "￥" + .FirstMoney.ToString("0.00")
                        ' A sales return lowers the customer's balance, so the signs flip. For
                        ' example, 200.00 − 80.00 + 50.00 gives 170.00.
                        txtMoney4.Text = "￥" + (System.Convert.ToDecimal(.ComeAndGoShouldMoney) - .ShouldMoney + .FirstMoney).ToString("0.00")
                    End If
                End With
                ' Detail lines come from the sales-return detail table; the variable name is
                ' shared with the other branches, and each Case block has its own scope.
                Dim TableWareInDetail As DataTable = New MELSALIN.BLL.WareOutBackDetail().GetList("OrderID='" & Replace(OrderID, "'", "''") & "'").Tables(0)
                For Each Row As DataRow In TableWareInDetail.Rows
                    Dim NewRow As DataRow = DataSet1.Tables(0).NewRow '在报表中建立一个新行
                    NewRow("WareID") = Row("WareID").ToString.Trim
                    NewRow("WareName") = Row("WareName").ToString.Trim
                    NewRow("Unit") = Row("Unit").ToString.Trim
                    NewRow("Material") = Row("Material").ToString.Trim
                    NewRow("Spec") = Row("Spec").ToString.Trim
                    NewRow("Price") = System.Convert.ToDecimal(Row("Price")).ToString("0.00")
                    NewRow("Amount") = Row("Amount").ToString.Trim '数量
                    NewRow("SumMoney") = (Row("Amount") * Row("Price")).ToString.Trim '总价

                    SumMoney = SumMoney + Row("Amount") * Row("Price")
                    DataSet1.Tables(0).Rows.Add(NewRow) '在报表中添加此新行
                Next
        End Select
        '合计
        SumMoney = Math.Round(SumMoney, 2)
        ' The total is rounded to two decimals with Math.Round's default banker's rounding. For
        ' example, 47.045 becomes 47.04 and 47.055 becomes 47.06. The figure cell and the
        ' capital-numeral cell both use this same rounded value.
        TxtSumMoney.Text = "￥" + SumMoney.ToString
        '合计大写
        TxtSumMoneyLarge.Text = StringPlus.ConvertMoneyToUpper(SumMoney)

    End Sub

End Class
