' Fills a printable payment or refund voucher just before it prints. The caller sets OrderID and
' OrderType, and the BeforePrint handler uses both. The handler first fills the company header
' from the single Parameter record. It then takes one of four branches: supplier payment, supplier
' refund, customer receipt or customer refund. Each branch loads the money record by OrderID,
' loads the supplier or customer it names, fills the counterparty and amount fields, and, when a
' running balance is stored, computes the amount still owed against the parent order.
Imports MELSALIN.BLL
Imports MELSALIN.Common
Imports DevExpress.XtraPrinting
Public Class RptMoneyInOut

    ''' <summary>
    ''' Key of the money record to print. It must be assigned before printing, because BeforePrint
    ''' passes it straight to GetModel.
    ''' </summary>
    Public OrderID As String = ""
    ''' <summary>
    ''' Selects the branch in BeforePrint. If it is never assigned, it defaults to 0, which is
    ''' WareInPay.
    ''' </summary>
    Public OrderType As OrderPayTypeEnum

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Values 0 and 1 read supplier money records through ProvideMoney. Values 2 and 3 read
    ''' customer money records through CustomerMoney.
    ''' </summary>
    Public Enum OrderPayTypeEnum
        WareInPay = 0
        WareInBackPay = 1
        WareOutPay = 2
        WareOutBackPay = 3
    End Enum


    ''' <summary>
    ''' Runs on every print or preview, so the layout is rebuilt from the database each time. An
    ''' OrderType outside the four cases leaves only the company header filled.
    ''' </summary>
    Private Sub RptMoneyInOut_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint
        Dim ProvideBll As New Provide
        Dim CustomerBll As New Customer
        Dim ProvideModel As New MELSALIN.Model.Provide
        Dim CustomerModel As New MELSALIN.Model.Customer
        Dim Par As New Parameter

        Dim Model As MELSALIN.Model.Parameter = Par.GetModel

        ' Places the company name directly to the right of the logo, using the picture box's
        ' current left edge plus its width.
        TxtCorpName.Left = XrPictureBox1.Left + XrPictureBox1.Width
        ' A blank stored company name keeps whatever text the designer gave TxtCorpName.
        If Model.CorpName.Trim <> "" Then
            TxtCorpName.Text = Model.CorpName.Trim
        End If
        TxtCorpPhone.Text = Model.CorpPhone.Trim
        TxtCorpFax.Text = Model.CorpFax.Trim
        TxtCorpAddress.Text = Model.CorpAddress.Trim
        lblAccount.Text = Model.CorpAccount.Trim
        LblOpenAccountBank.Text = Model.CorpOpenAccountBank.Trim
        LblOtherAccount.Text = Model.CorpOtherAccount.Trim
        XrPictureBox1.Image = ConvertObject.GetImage(Model.Logo)

        ' The supplier payment branch changes no captions and so keeps the designer's labels. The
        ' other three branches rewrite the title and the captions for their own document.
        Select Case OrderType
            Case OrderPayTypeEnum.WareInPay
                Dim WareInPayMoneyBll As New ProvideMoney
                Dim WareInPayMoneyModel As MELSALIN.Model.ProvideMoney = WareInPayMoneyBll.GetModel(OrderID)

                Dim Em As MELSALIN.Model.ProvideMoney = WareInPayMoneyModel
                ' Counterparty fields get a two-space prefix as padding. The order number field
                ' does not.
                ProvideModel = ProvideBll.GetModel(Em.ProvideID)
                TxtObject.Text = "  " & ProvideModel.ProvideName.Trim
                TxtLinkMan.Text = "  " & ProvideModel.LinkMan.Trim
                TxtPhone.Text = "  " & ProvideModel.Phone.Trim
                TxtFax.Text = "  " & ProvideModel.Fax.Trim
                TxtMobile.Text = "  " & ProvideModel.Mobile.Trim
                TxtAddress.Text = "  " & ProvideModel.Address.Trim

                TxtEventID.Text = Em.OrderID.Trim
                ' A money date such as March 5 prints as year-month-day with zero padding, for
                ' example 2024-03-05.
                TxtDateEvent.Text = "  " & Format(Em.MoneyDate, "yyyy-MM-dd")

                TxtPayMoneyMan.Text = "  " & Em.PayMoneyMan.Trim
                TxtReceiptMoneyMan.Text = "  " & Em.ReceiptMoneyMan.Trim

                ' Format with "0.00" always shows two decimals, so 1234.5 becomes 1234.50. The
                ' written-out amount below comes from the same Money value.
                TxtMoney.Text = "￥" & Format(Em.Money, "0.00")
                TxtMoneyLarge.Text = StringPlus.ConvertMoneyToUpper(Em.Money)

                TxtPayType.Text = "  " & Em.PayType.Trim
                TxtTicketID.Text = "  " & Em.PayTicketID.Trim
                TxtRemark.Text = "  " & Em.Remark.Trim

                ' The balance block runs only when a running balance is stored. Otherwise
                ' TxtComeAndGoMoney and txtOweMoney keep their designed text.
                If Em.ComeAndGoShouldMoney.Trim <> "" Then
                    Dim ParendOrderMoney As Decimal = 0
                    ' If there is no parent order, the parent amount stays 0 and the balance uses
                    ' only the stored figure and this payment.
                    If Em.ParentOrderID.Trim <> "" Then
                        Dim WareInBll As New WareIn
                        Dim WareInModel As MELSALIN.Model.WareIn = WareInBll.GetModel(Em.ParentOrderID.Trim)
                        ParendOrderMoney = WareInModel.ShouldMoney
                    End If
                    ' The stored balance is shown exactly as held, without "0.00" formatting,
                    ' while the owed amount below is formatted.
                    TxtComeAndGoMoney.Text = "￥" & Em.ComeAndGoShouldMoney
                    ' A payment adds the parent order's due amount and subtracts the money paid.
                    ' For example, 500 + 200 − 300 gives 400.00. Convert.ToDecimal throws if the
                    ' stored balance text is not numeric.
                    txtOweMoney.Text = "￥" & ((Convert.ToDecimal(Em.ComeAndGoShouldMoney) + ParendOrderMoney) - Em.Money).ToString("0.00")
                End If

                ' Only clears the local reference. The report keeps no state between branches.
                Em = Nothing

            Case OrderPayTypeEnum.WareInBackPay
                Dim WareInBackMoneyBll As New ProvideMoney
                Dim WareInBackMoneyModel As MELSALIN.Model.ProvideMoney = WareInBackMoneyBll.GetModel(OrderID)

                Dim Em As MELSALIN.Model.ProvideMoney = WareInBackMoneyModel

                ' Replaces the designer's title, number, date and amount captions with the refund
                ' wording.
                LblTitle.Text = "采 购 退 款 单"
                LblEventID.Text = "退款单号："
                LblDateEvent.Text = "退款日期"
                LblMoney.Text = "退款金额"


                ProvideModel = ProvideBll.GetModel(Em.ProvideID)
                TxtObject.Text = "  " & ProvideModel.ProvideName.Trim
                TxtLinkMan.Text = "  " & ProvideModel.LinkMan.Trim
                TxtPhone.Text = "  " & ProvideModel.Phone.Trim
                TxtFax.Text = "  " & ProvideModel.Fax.Trim
                TxtMobile.Text = "  " & ProvideModel.Mobile.Trim
                TxtAddress.Text = "  " & ProvideModel.Address.Trim

                TxtEventID.Text = Em.OrderID.Trim
                TxtDateEvent.Text = "  " & Format(Em.MoneyDate, "yyyy-MM-dd")

                TxtPayMoneyMan.Text = "  " & Em.PayMoneyMan.Trim
                TxtReceiptMoneyMan.Text = "  " & Em.ReceiptMoneyMan.Trim
                TxtMoney.Text = "￥" & Format(Em.Money, "0.00")
                TxtMoneyLarge.Text = StringPlus.ConvertMoneyToUpper(Em.Money)

                TxtPayType.Text = "  " & Em.PayType.Trim
                TxtTicketID.Text = "  " & Em.PayTicketID.Trim
                TxtRemark.Text = "  " & Em.Remark.Trim

                If Em.ComeAndGoShouldMoney.Trim <> "" Then
                    Dim ParendOrderMoney As Decimal = 0
                    If Em.ParentOrderID.Trim <> "" Then
                        Dim WareInBackBll As New WareInBack
                        ' The parent amount comes from the returned-goods order rather than the
                        ' purchase order.
                        Dim WareInBackModel As MELSALIN.Model.WareInBack = WareInBackBll.GetModel(Em.ParentOrderID.Trim)
                        ParendOrderMoney = WareInBackModel.ShouldMoney
                    End If
                    TxtComeAndGoMoney.Text = "￥" & Em.ComeAndGoShouldMoney
                    ' The signs are reversed from the payment case. The returned order's amount is
                    ' subtracted and the refunded money is added back, so 500 − 200 + 100 gives
                    ' 400.00.
                    txtOweMoney.Text = "￥" & ((Convert.ToDecimal(Em.ComeAndGoShouldMoney) - ParendOrderMoney) + Em.Money).ToString("0.00")
                End If

                Em = Nothing

            Case OrderPayTypeEnum.WareOutPay
                Dim WareOutPayMoneyBll As New CustomerMoney
                Dim WareOutPayMoneyModel As MELSALIN.Model.CustomerMoney = WareOutPayMoneyBll.GetModel(OrderID)

                Dim Em As MELSALIN.Model.CustomerMoney = WareOutPayMoneyModel

                ' For customer documents, the counterparty caption also changes, since the party
                ' is a customer rather than a supplier.
                LblTitle.Text = "销 售 收 款 单"
                LblEventID.Text = "收款单号："
                LblObject.Text = "客        户"
                LblDateEvent.Text = "收款日期"
                LblMoney.Text = "收款金额"


                ' Customer data comes from CustomerBll, keyed by the money record's CustomerID
                ' instead of ProvideID.
                CustomerModel = CustomerBll.GetModel(Em.CustomerID)
                TxtObject.Text = "  " & CustomerModel.CustomerName.Trim
                TxtLinkMan.Text = "  " & CustomerModel.LinkMan.Trim
                TxtPhone.Text = "  " & CustomerModel.Phone.Trim
                TxtFax.Text = "  " & CustomerModel.Fax.Trim
                TxtMobile.Text = "  " & CustomerModel.Mobile.Trim
                TxtAddress.Text = "  " & CustomerModel.Address.Trim

                TxtEventID.Text = Em.OrderID.Trim
                TxtDateEvent.Text = "  " & Format(Em.MoneyDate, "yyyy-MM-dd")

                TxtPayMoneyMan.Text = "  " & Em.PayMoneyMan.Trim
                TxtReceiptMoneyMan.Text = "  " & Em.ReceiptMoneyMan.Trim
                TxtMoney.Text = "￥" & Format(Em.Money, "0.00")
                TxtMoneyLarge.Text = StringPlus.ConvertMoneyToUpper(Em.Money)

                TxtPayType.Text = "  " & Em.PayType.Trim
                TxtTicketID.Text = "  " & Em.PayTicketID.Trim
                TxtRemark.Text = "  " & Em.Remark.Trim
                ' Only the customer branches relabel the balance caption. The supplier branches
                ' keep the designed one.
                LblComeAndGoMoney.Text = "往来应收款"

                If Em.ComeAndGoShouldMoney.Trim <> "" Then
                    Dim ParendOrderMoney As Decimal = 0
                    If Em.ParentOrderID.Trim <> "" Then
                        Dim WareOutBll As New WareOut
                        ' For a receipt, the parent amount is the sales order's due amount.
                        Dim WareOutModel As MELSALIN.Model.WareOut = WareOutBll.GetModel(Em.ParentOrderID.Trim)
                        ParendOrderMoney = WareOutModel.ShouldMoney
                    End If
                    TxtComeAndGoMoney.Text = "￥" & Em.ComeAndGoShouldMoney
                    ' Same arithmetic as the supplier payment: stored balance plus parent due
                    ' amount minus money received.
                    txtOweMoney.Text = "￥" & ((Convert.ToDecimal(Em.ComeAndGoShouldMoney) + ParendOrderMoney) - Em.Money).ToString("0.00")
                End If

                Em = Nothing

            Case OrderPayTypeEnum.WareOutBackPay
                Dim WareOutBackPayMoneyBll As New CustomerMoney
                Dim WareOutBackPayMoneyModel As MELSALIN.Model.CustomerMoney = WareOutBackPayMoneyBll.GetModel(OrderID)

                Dim Em As MELSALIN.Model.CustomerMoney = WareOutBackPayMoneyModel

                LblTitle.Text = "销 售 退 款 单"
                LblEventID.Text = "退款单号："
                LblObject.Text = "客        户"
                LblDateEvent.Text = "退款日期"
                ' Unlike the customer receipt branch, this one sets no LblComeAndGoMoney text
                ' until after the counterparty fields are filled. The end result is the same
                ' caption.
                LblMoney.Text = "退款金额"

                CustomerModel = CustomerBll.GetModel(Em.CustomerID)
                TxtObject.Text = "  " & CustomerModel.CustomerName.Trim
                TxtLinkMan.Text = "  " & CustomerModel.LinkMan.Trim
                TxtPhone.Text = "  " & CustomerModel.Phone.Trim
                TxtFax.Text = "  " & CustomerModel.Fax.Trim
                TxtMobile.Text = "  " & CustomerModel.Mobile.Trim
                TxtAddress.Text = "  " & CustomerModel.Address.Trim

                TxtEventID.Text = Em.OrderID.Trim
                TxtDateEvent.Text = "  " & Format(Em.MoneyDate, "yyyy-MM-dd")

                TxtPayMoneyMan.Text = "  " & Em.PayMoneyMan.Trim
                TxtReceiptMoneyMan.Text = "  " & Em.ReceiptMoneyMan.Trim
                TxtMoney.Text = "￥" & Format(Em.Money, "0.00")
                TxtMoneyLarge.Text = StringPlus.ConvertMoneyToUpper(Em.Money)

                TxtPayType.Text = "  " & Em.PayType.Trim
                TxtTicketID.Text = "  " & Em.PayTicketID.Trim
                TxtRemark.Text = "  " & Em.Remark.Trim
                LblComeAndGoMoney.Text = "往来应收款"

                If Em.ComeAndGoShouldMoney.Trim <> "" Then
                    Dim ParendOrderMoney As Decimal = 0
                    If Em.ParentOrderID.Trim <> "" Then
                        Dim WareOutBackBll As New WareOutBack
                        ' For a refund, the parent amount comes from the returned-sales order.
                        Dim WareOutBackModel As MELSALIN.Model.WareOutBack = WareOutBackBll.GetModel(Em.ParentOrderID.Trim)
                        ParendOrderMoney = WareOutBackModel.ShouldMoney
                    End If
                    TxtComeAndGoMoney.Text = "￥" & Em.ComeAndGoShouldMoney
                    ' Same arithmetic as the supplier refund: stored balance minus the returned
                    ' order's amount plus the refunded money.
                    txtOweMoney.Text = "￥" & ((Convert.ToDecimal(Em.ComeAndGoShouldMoney) - ParendOrderMoney) + Em.Money).ToString("0.00")
                End If

                Em = Nothing

        End Select

    End Sub


End Class
