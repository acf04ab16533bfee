<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptMoneyInOut
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow
        Me.LblDateEvent = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtDateEvent = New DevExpress.XtraReports.UI.XRTableCell
        Me.LblPayMan = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtPayMoneyMan = New DevExpress.XtraReports.UI.XRTableCell
        Me.LblReceiptMan = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtReceiptMoneyMan = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow
        Me.LblPayType = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtPayType = New DevExpress.XtraReports.UI.XRTableCell
        Me.LblTicketID = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtTicketID = New DevExpress.XtraReports.UI.XRTableCell
        Me.LblComeAndGoMoney = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtComeAndGoMoney = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow
        Me.LblMoney = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtMoneyLarge = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtMoney = New DevExpress.XtraReports.UI.XRTableCell
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblAccount = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel
        Me.LblOpenAccountBank = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel
        Me.LblOtherAccount = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel
        Me.TxtCorpAddress = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
        Me.TxtCorpFax = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
        Me.TxtCorpPhone = New DevExpress.XtraReports.UI.XRLabel
        Me.XrTable4 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow
        Me.LblRemark = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtRemark = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell
        Me.txtOweMoney = New DevExpress.XtraReports.UI.XRTableCell
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrPictureBox1 = New DevExpress.XtraReports.UI.XRPictureBox
        Me.TxtCorpName = New DevExpress.XtraReports.UI.XRLabel
        Me.LblTitle = New DevExpress.XtraReports.UI.XRLabel
        Me.XrTable5 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow
        Me.LblObject = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtObject = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtLinkMan = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtPhone = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow
        Me.LblMobile = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtFax = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtMobile = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtAddress = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtEventID = New DevExpress.XtraReports.UI.XRLabel
        Me.LblEventID = New DevExpress.XtraReports.UI.XRLabel
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Height = 0
        Me.Detail.Name = "Detail"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.GroupHeader1.Height = 90
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrTable1
        '
        Me.XrTable1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable1.Location = New System.Drawing.Point(0, 0)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.ParentStyleUsing.UseBorders = False
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1, Me.XrTableRow3, Me.XrTableRow2})
        Me.XrTable1.Size = New System.Drawing.Size(725, 90)
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.LblDateEvent, Me.TxtDateEvent, Me.LblPayMan, Me.TxtPayMoneyMan, Me.LblReceiptMan, Me.TxtReceiptMoneyMan})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Size = New System.Drawing.Size(725, 30)
        '
        'LblDateEvent
        '
        Me.LblDateEvent.Location = New System.Drawing.Point(0, 0)
        Me.LblDateEvent.Multiline = True
        Me.LblDateEvent.Name = "LblDateEvent"
        Me.LblDateEvent.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblDateEvent.ParentStyleUsing.UseFont = False
        Me.LblDateEvent.Size = New System.Drawing.Size(76, 30)
        Me.LblDateEvent.Text = "付款日期"
        Me.LblDateEvent.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtDateEvent
        '
        Me.TxtDateEvent.ForeColor = System.Drawing.Color.Blue
        Me.TxtDateEvent.Location = New System.Drawing.Point(76, 0)
        Me.TxtDateEvent.Name = "TxtDateEvent"
        Me.TxtDateEvent.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtDateEvent.ParentStyleUsing.UseForeColor = False
        Me.TxtDateEvent.Size = New System.Drawing.Size(164, 30)
        Me.TxtDateEvent.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblPayMan
        '
        Me.LblPayMan.Location = New System.Drawing.Point(240, 0)
        Me.LblPayMan.Name = "LblPayMan"
        Me.LblPayMan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblPayMan.ParentStyleUsing.UseFont = False
        Me.LblPayMan.Size = New System.Drawing.Size(83, 30)
        Me.LblPayMan.Text = "付  款  人"
        Me.LblPayMan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtPayMoneyMan
        '
        Me.TxtPayMoneyMan.ForeColor = System.Drawing.Color.Blue
        Me.TxtPayMoneyMan.Location = New System.Drawing.Point(323, 0)
        Me.TxtPayMoneyMan.Name = "TxtPayMoneyMan"
        Me.TxtPayMoneyMan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtPayMoneyMan.ParentStyleUsing.UseForeColor = False
        Me.TxtPayMoneyMan.Size = New System.Drawing.Size(166, 30)
        Me.TxtPayMoneyMan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblReceiptMan
        '
        Me.LblReceiptMan.Location = New System.Drawing.Point(489, 0)
        Me.LblReceiptMan.Name = "LblReceiptMan"
        Me.LblReceiptMan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblReceiptMan.ParentStyleUsing.UseFont = False
        Me.LblReceiptMan.Size = New System.Drawing.Size(91, 30)
        Me.LblReceiptMan.Text = "收  款  人"
        Me.LblReceiptMan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtReceiptMoneyMan
        '
        Me.TxtReceiptMoneyMan.ForeColor = System.Drawing.Color.Blue
        Me.TxtReceiptMoneyMan.Location = New System.Drawing.Point(580, 0)
        Me.TxtReceiptMoneyMan.Name = "TxtReceiptMoneyMan"
        Me.TxtReceiptMoneyMan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtReceiptMoneyMan.ParentStyleUsing.UseForeColor = False
        Me.TxtReceiptMoneyMan.Size = New System.Drawing.Size(145, 30)
        Me.TxtReceiptMoneyMan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.LblPayType, Me.TxtPayType, Me.LblTicketID, Me.TxtTicketID, Me.LblComeAndGoMoney, Me.TxtComeAndGoMoney})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Size = New System.Drawing.Size(725, 30)
        '
        'LblPayType
        '
        Me.LblPayType.Location = New System.Drawing.Point(0, 0)
        Me.LblPayType.Name = "LblPayType"
        Me.LblPayType.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblPayType.ParentStyleUsing.UseFont = False
        Me.LblPayType.Size = New System.Drawing.Size(76, 30)
        Me.LblPayType.Text = "结算方式"
        Me.LblPayType.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtPayType
        '
        Me.TxtPayType.ForeColor = System.Drawing.Color.Blue
        Me.TxtPayType.Location = New System.Drawing.Point(76, 0)
        Me.TxtPayType.Name = "TxtPayType"
        Me.TxtPayType.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtPayType.ParentStyleUsing.UseForeColor = False
        Me.TxtPayType.Size = New System.Drawing.Size(164, 30)
        Me.TxtPayType.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblTicketID
        '
        Me.LblTicketID.Location = New System.Drawing.Point(240, 0)
        Me.LblTicketID.Name = "LblTicketID"
        Me.LblTicketID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblTicketID.ParentStyleUsing.UseFont = False
        Me.LblTicketID.Size = New System.Drawing.Size(83, 30)
        Me.LblTicketID.Text = "票据号码"
        Me.LblTicketID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtTicketID
        '
        Me.TxtTicketID.ForeColor = System.Drawing.Color.Blue
        Me.TxtTicketID.Location = New System.Drawing.Point(323, 0)
        Me.TxtTicketID.Name = "TxtTicketID"
        Me.TxtTicketID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtTicketID.ParentStyleUsing.UseForeColor = False
        Me.TxtTicketID.Size = New System.Drawing.Size(166, 30)
        Me.TxtTicketID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblComeAndGoMoney
        '
        Me.LblComeAndGoMoney.Location = New System.Drawing.Point(489, 0)
        Me.LblComeAndGoMoney.Name = "LblComeAndGoMoney"
        Me.LblComeAndGoMoney.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblComeAndGoMoney.ParentStyleUsing.UseFont = False
        Me.LblComeAndGoMoney.Size = New System.Drawing.Size(91, 30)
        Me.LblComeAndGoMoney.Text = "往来应付款"
        Me.LblComeAndGoMoney.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtComeAndGoMoney
        '
        Me.TxtComeAndGoMoney.ForeColor = System.Drawing.Color.Blue
        Me.TxtComeAndGoMoney.Location = New System.Drawing.Point(580, 0)
        Me.TxtComeAndGoMoney.Name = "TxtComeAndGoMoney"
        Me.TxtComeAndGoMoney.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 10, 0, 0, 100.0!)
        Me.TxtComeAndGoMoney.ParentStyleUsing.UseForeColor = False
        Me.TxtComeAndGoMoney.Size = New System.Drawing.Size(145, 30)
        Me.TxtComeAndGoMoney.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.LblMoney, Me.TxtMoneyLarge, Me.TxtMoney})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Size = New System.Drawing.Size(725, 30)
        '
        'LblMoney
        '
        Me.LblMoney.Location = New System.Drawing.Point(0, 0)
        Me.LblMoney.Name = "LblMoney"
        Me.LblMoney.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblMoney.Size = New System.Drawing.Size(76, 30)
        Me.LblMoney.Text = "付款金额"
        Me.LblMoney.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtMoneyLarge
        '
        Me.TxtMoneyLarge.ForeColor = System.Drawing.Color.Blue
        Me.TxtMoneyLarge.Location = New System.Drawing.Point(76, 0)
        Me.TxtMoneyLarge.Name = "TxtMoneyLarge"
        Me.TxtMoneyLarge.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtMoneyLarge.ParentStyleUsing.UseForeColor = False
        Me.TxtMoneyLarge.Size = New System.Drawing.Size(504, 30)
        Me.TxtMoneyLarge.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtMoney
        '
        Me.TxtMoney.ForeColor = System.Drawing.Color.Blue
        Me.TxtMoney.Location = New System.Drawing.Point(580, 0)
        Me.TxtMoney.Name = "TxtMoney"
        Me.TxtMoney.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 10, 0, 0, 100.0!)
        Me.TxtMoney.ParentStyleUsing.UseForeColor = False
        Me.TxtMoney.Size = New System.Drawing.Size(145, 30)
        Me.TxtMoney.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblAccount, Me.XrLabel2, Me.LblOpenAccountBank, Me.XrLabel6, Me.LblOtherAccount, Me.XrLabel9, Me.XrLabel7, Me.TxtCorpAddress, Me.XrLabel5, Me.TxtCorpFax, Me.XrLabel3, Me.TxtCorpPhone, Me.XrTable4})
        Me.GroupFooter1.Height = 78
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'lblAccount
        '
        Me.lblAccount.ForeColor = System.Drawing.Color.Blue
        Me.lblAccount.Location = New System.Drawing.Point(50, 38)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAccount.ParentStyleUsing.UseForeColor = False
        Me.lblAccount.Size = New System.Drawing.Size(217, 18)
        Me.lblAccount.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel2
        '
        Me.XrLabel2.Location = New System.Drawing.Point(8, 38)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.Size = New System.Drawing.Size(50, 18)
        Me.XrLabel2.Text = "账号："
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblOpenAccountBank
        '
        Me.LblOpenAccountBank.ForeColor = System.Drawing.Color.Blue
        Me.LblOpenAccountBank.Location = New System.Drawing.Point(321, 38)
        Me.LblOpenAccountBank.Name = "LblOpenAccountBank"
        Me.LblOpenAccountBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblOpenAccountBank.ParentStyleUsing.UseForeColor = False
        Me.LblOpenAccountBank.Size = New System.Drawing.Size(162, 18)
        Me.LblOpenAccountBank.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel6
        '
        Me.XrLabel6.Location = New System.Drawing.Point(267, 38)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.Size = New System.Drawing.Size(64, 18)
        Me.XrLabel6.Text = "开户行："
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblOtherAccount
        '
        Me.LblOtherAccount.ForeColor = System.Drawing.Color.Blue
        Me.LblOtherAccount.Location = New System.Drawing.Point(545, 38)
        Me.LblOtherAccount.Name = "LblOtherAccount"
        Me.LblOtherAccount.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblOtherAccount.ParentStyleUsing.UseForeColor = False
        Me.LblOtherAccount.Size = New System.Drawing.Size(180, 18)
        Me.LblOtherAccount.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel9
        '
        Me.XrLabel9.Location = New System.Drawing.Point(475, 38)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.Size = New System.Drawing.Size(79, 18)
        Me.XrLabel9.Text = "其它账号："
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel7
        '
        Me.XrLabel7.Location = New System.Drawing.Point(475, 60)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.Size = New System.Drawing.Size(79, 18)
        Me.XrLabel7.Text = "厂　　址："
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TxtCorpAddress
        '
        Me.TxtCorpAddress.ForeColor = System.Drawing.Color.Blue
        Me.TxtCorpAddress.Location = New System.Drawing.Point(545, 60)
        Me.TxtCorpAddress.Name = "TxtCorpAddress"
        Me.TxtCorpAddress.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtCorpAddress.ParentStyleUsing.UseForeColor = False
        Me.TxtCorpAddress.Size = New System.Drawing.Size(180, 18)
        Me.TxtCorpAddress.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel5
        '
        Me.XrLabel5.Location = New System.Drawing.Point(267, 60)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.Size = New System.Drawing.Size(64, 18)
        Me.XrLabel5.Text = "传    真："
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TxtCorpFax
        '
        Me.TxtCorpFax.ForeColor = System.Drawing.Color.Blue
        Me.TxtCorpFax.Location = New System.Drawing.Point(321, 60)
        Me.TxtCorpFax.Name = "TxtCorpFax"
        Me.TxtCorpFax.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtCorpFax.ParentStyleUsing.UseForeColor = False
        Me.TxtCorpFax.Size = New System.Drawing.Size(162, 18)
        Me.TxtCorpFax.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel3
        '
        Me.XrLabel3.Location = New System.Drawing.Point(8, 60)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.Size = New System.Drawing.Size(50, 18)
        Me.XrLabel3.Text = "电话："
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TxtCorpPhone
        '
        Me.TxtCorpPhone.ForeColor = System.Drawing.Color.Blue
        Me.TxtCorpPhone.Location = New System.Drawing.Point(50, 60)
        Me.TxtCorpPhone.Name = "TxtCorpPhone"
        Me.TxtCorpPhone.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtCorpPhone.ParentStyleUsing.UseForeColor = False
        Me.TxtCorpPhone.Size = New System.Drawing.Size(217, 18)
        Me.TxtCorpPhone.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTable4
        '
        Me.XrTable4.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTable4.Location = New System.Drawing.Point(0, 0)
        Me.XrTable4.Name = "XrTable4"
        Me.XrTable4.ParentStyleUsing.UseBorders = False
        Me.XrTable4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow7})
        Me.XrTable4.Size = New System.Drawing.Size(725, 30)
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.LblRemark, Me.TxtRemark, Me.XrTableCell1, Me.txtOweMoney})
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.Size = New System.Drawing.Size(725, 30)
        '
        'LblRemark
        '
        Me.LblRemark.Location = New System.Drawing.Point(0, 0)
        Me.LblRemark.Name = "LblRemark"
        Me.LblRemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblRemark.ParentStyleUsing.UseFont = False
        Me.LblRemark.Size = New System.Drawing.Size(76, 30)
        Me.LblRemark.Text = "备         注"
        Me.LblRemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtRemark
        '
        Me.TxtRemark.ForeColor = System.Drawing.Color.Blue
        Me.TxtRemark.Location = New System.Drawing.Point(76, 0)
        Me.TxtRemark.Name = "TxtRemark"
        Me.TxtRemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtRemark.ParentStyleUsing.UseFont = False
        Me.TxtRemark.ParentStyleUsing.UseForeColor = False
        Me.TxtRemark.Size = New System.Drawing.Size(413, 30)
        Me.TxtRemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Location = New System.Drawing.Point(489, 0)
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell1.Size = New System.Drawing.Size(91, 30)
        Me.XrTableCell1.Text = "下欠款"
        Me.XrTableCell1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'txtOweMoney
        '
        Me.txtOweMoney.ForeColor = System.Drawing.Color.Blue
        Me.txtOweMoney.Location = New System.Drawing.Point(580, 0)
        Me.txtOweMoney.Name = "txtOweMoney"
        Me.txtOweMoney.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 10, 0, 0, 100.0!)
        Me.txtOweMoney.ParentStyleUsing.UseForeColor = False
        Me.txtOweMoney.Size = New System.Drawing.Size(145, 30)
        Me.txtOweMoney.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPictureBox1, Me.TxtCorpName, Me.LblTitle, Me.XrTable5, Me.TxtEventID, Me.LblEventID})
        Me.ReportHeader.Height = 148
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrPictureBox1
        '
        Me.XrPictureBox1.Location = New System.Drawing.Point(199, 5)
        Me.XrPictureBox1.Name = "XrPictureBox1"
        Me.XrPictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.XrPictureBox1.Sizing = DevExpress.XtraPrinting.ImageSizeMode.ZoomImage
        '
        'TxtCorpName
        '
        Me.TxtCorpName.Font = New System.Drawing.Font("宋体", 16.0!, System.Drawing.FontStyle.Bold)
        Me.TxtCorpName.ForeColor = System.Drawing.Color.Black
        Me.TxtCorpName.Location = New System.Drawing.Point(252, 0)
        Me.TxtCorpName.Name = "TxtCorpName"
        Me.TxtCorpName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtCorpName.ParentStyleUsing.UseFont = False
        Me.TxtCorpName.ParentStyleUsing.UseForeColor = False
        Me.TxtCorpName.Size = New System.Drawing.Size(284, 33)
        Me.TxtCorpName.Text = "示例金属加工公司"
        Me.TxtCorpName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblTitle
        '
        Me.LblTitle.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitle.Location = New System.Drawing.Point(267, 33)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblTitle.ParentStyleUsing.UseFont = False
        Me.LblTitle.Size = New System.Drawing.Size(225, 25)
        Me.LblTitle.Text = "采 购 付 款 单"
        Me.LblTitle.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTable5
        '
        Me.XrTable5.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTable5.Location = New System.Drawing.Point(0, 81)
        Me.XrTable5.Name = "XrTable5"
        Me.XrTable5.ParentStyleUsing.UseBorders = False
        Me.XrTable5.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4, Me.XrTableRow9})
        Me.XrTable5.Size = New System.Drawing.Size(725, 60)
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.LblObject, Me.TxtObject, Me.XrTableCell3, Me.TxtLinkMan, Me.XrTableCell5, Me.TxtPhone})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Size = New System.Drawing.Size(725, 30)
        '
        'LblObject
        '
        Me.LblObject.Location = New System.Drawing.Point(0, 0)
        Me.LblObject.Multiline = True
        Me.LblObject.Name = "LblObject"
        Me.LblObject.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblObject.ParentStyleUsing.UseFont = False
        Me.LblObject.Size = New System.Drawing.Size(76, 30)
        Me.LblObject.Text = "供  应  商"
        Me.LblObject.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtObject
        '
        Me.TxtObject.ForeColor = System.Drawing.Color.Blue
        Me.TxtObject.Location = New System.Drawing.Point(76, 0)
        Me.TxtObject.Name = "TxtObject"
        Me.TxtObject.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtObject.ParentStyleUsing.UseForeColor = False
        Me.TxtObject.Size = New System.Drawing.Size(164, 30)
        Me.TxtObject.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Location = New System.Drawing.Point(240, 0)
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell3.ParentStyleUsing.UseFont = False
        Me.XrTableCell3.Size = New System.Drawing.Size(83, 30)
        Me.XrTableCell3.Text = "联  系  人"
        Me.XrTableCell3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtLinkMan
        '
        Me.TxtLinkMan.ForeColor = System.Drawing.Color.Blue
        Me.TxtLinkMan.Location = New System.Drawing.Point(323, 0)
        Me.TxtLinkMan.Name = "TxtLinkMan"
        Me.TxtLinkMan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtLinkMan.ParentStyleUsing.UseForeColor = False
        Me.TxtLinkMan.Size = New System.Drawing.Size(166, 30)
        Me.TxtLinkMan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Location = New System.Drawing.Point(489, 0)
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell5.ParentStyleUsing.UseFont = False
        Me.XrTableCell5.Size = New System.Drawing.Size(76, 30)
        Me.XrTableCell5.Text = "电       话"
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtPhone
        '
        Me.TxtPhone.ForeColor = System.Drawing.Color.Blue
        Me.TxtPhone.Location = New System.Drawing.Point(565, 0)
        Me.TxtPhone.Name = "TxtPhone"
        Me.TxtPhone.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtPhone.ParentStyleUsing.UseForeColor = False
        Me.TxtPhone.Size = New System.Drawing.Size(160, 30)
        Me.TxtPhone.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow9
        '
        Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.LblMobile, Me.TxtFax, Me.XrTableCell9, Me.TxtMobile, Me.XrTableCell2, Me.TxtAddress})
        Me.XrTableRow9.Name = "XrTableRow9"
        Me.XrTableRow9.Size = New System.Drawing.Size(725, 30)
        '
        'LblMobile
        '
        Me.LblMobile.Location = New System.Drawing.Point(0, 0)
        Me.LblMobile.Name = "LblMobile"
        Me.LblMobile.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblMobile.ParentStyleUsing.UseFont = False
        Me.LblMobile.Size = New System.Drawing.Size(76, 30)
        Me.LblMobile.Text = "传       真"
        Me.LblMobile.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtFax
        '
        Me.TxtFax.ForeColor = System.Drawing.Color.Blue
        Me.TxtFax.Location = New System.Drawing.Point(76, 0)
        Me.TxtFax.Name = "TxtFax"
        Me.TxtFax.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtFax.ParentStyleUsing.UseForeColor = False
        Me.TxtFax.Size = New System.Drawing.Size(164, 30)
        Me.TxtFax.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Location = New System.Drawing.Point(240, 0)
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell9.ParentStyleUsing.UseFont = False
        Me.XrTableCell9.Size = New System.Drawing.Size(83, 30)
        Me.XrTableCell9.Text = "手        机"
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtMobile
        '
        Me.TxtMobile.ForeColor = System.Drawing.Color.Blue
        Me.TxtMobile.Location = New System.Drawing.Point(323, 0)
        Me.TxtMobile.Name = "TxtMobile"
        Me.TxtMobile.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtMobile.ParentStyleUsing.UseForeColor = False
        Me.TxtMobile.Size = New System.Drawing.Size(166, 30)
        Me.TxtMobile.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Location = New System.Drawing.Point(489, 0)
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell2.Size = New System.Drawing.Size(76, 30)
        Me.XrTableCell2.Text = "地       址"
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtAddress
        '
        Me.TxtAddress.ForeColor = System.Drawing.Color.Blue
        Me.TxtAddress.Location = New System.Drawing.Point(565, 0)
        Me.TxtAddress.Name = "TxtAddress"
        Me.TxtAddress.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtAddress.ParentStyleUsing.UseForeColor = False
        Me.TxtAddress.Size = New System.Drawing.Size(160, 30)
        Me.TxtAddress.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TxtEventID
        '
        Me.TxtEventID.ForeColor = System.Drawing.Color.Blue
        Me.TxtEventID.Location = New System.Drawing.Point(599, 60)
        Me.TxtEventID.Name = "TxtEventID"
        Me.TxtEventID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtEventID.ParentStyleUsing.UseForeColor = False
        Me.TxtEventID.Size = New System.Drawing.Size(128, 18)
        Me.TxtEventID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblEventID
        '
        Me.LblEventID.Location = New System.Drawing.Point(520, 60)
        Me.LblEventID.Name = "LblEventID"
        Me.LblEventID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblEventID.Size = New System.Drawing.Size(79, 18)
        Me.LblEventID.Text = "付款单号："
        Me.LblEventID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'RptMoneyInOut
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.GroupHeader1, Me.GroupFooter1, Me.ReportHeader})
        Me.Margins = New System.Drawing.Printing.Margins(42, 42, 50, 50)
        Me.PageHeight = 585
        Me.PageWidth = 812
        Me.PaperKind = System.Drawing.Printing.PaperKind.Custom
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Private WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Private WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Private WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents LblDateEvent As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtDateEvent As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents LblPayMan As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtPayMoneyMan As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents LblReceiptMan As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtReceiptMoneyMan As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents LblPayType As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtPayType As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents LblTicketID As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtTicketID As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents LblComeAndGoMoney As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtComeAndGoMoney As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Private WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Private WithEvents TxtEventID As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents LblEventID As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrTable4 As DevExpress.XtraReports.UI.XRTable
    Private WithEvents XrTableRow7 As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents LblRemark As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtRemark As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTable5 As DevExpress.XtraReports.UI.XRTable
    Private WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents LblObject As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtObject As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtLinkMan As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtPhone As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableRow9 As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents LblMobile As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtFax As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtAddress As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents TxtCorpPhone As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents TxtCorpAddress As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents TxtCorpFax As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents TxtMobile As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents LblMoney As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtMoneyLarge As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents TxtMoney As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents txtOweMoney As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents lblAccount As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents LblOpenAccountBank As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents LblOtherAccount As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrPictureBox1 As DevExpress.XtraReports.UI.XRPictureBox
    Private WithEvents TxtCorpName As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents LblTitle As DevExpress.XtraReports.UI.XRLabel
End Class
