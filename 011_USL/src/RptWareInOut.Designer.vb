<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptWareInOut
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell32 = New DevExpress.XtraReports.UI.XRTableCell
        Me.DataSet1 = New System.Data.DataSet
        Me.DataTable1 = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.DataColumn5 = New System.Data.DataColumn
        Me.DataColumn6 = New System.Data.DataColumn
        Me.DataColumn7 = New System.Data.DataColumn
        Me.DataColumn8 = New System.Data.DataColumn
        Me.XrTableCell33 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell34 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell35 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell36 = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtAmount = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtPrice = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtSum = New DevExpress.XtraReports.UI.XRTableCell
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow
        Me.LblDateEvent = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtDateEvent = New DevExpress.XtraReports.UI.XRTableCell
        Me.LblEventMan = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtEventMan = New DevExpress.XtraReports.UI.XRTableCell
        Me.LblShouldMan = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtShouldMan = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell30 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell28 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell24 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell27 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell29 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel
        Me.TxtCorpAddress = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
        Me.TxtCorpFax = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
        Me.TxtCorpPhone = New DevExpress.XtraReports.UI.XRLabel
        Me.LblNull = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow
        Me.LblRemark = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtSumMoneyLarge = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtSumMoney = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow14 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtRemark = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow12 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell
        Me.LblMoney1 = New DevExpress.XtraReports.UI.XRTableCell
        Me.txtMoney1 = New DevExpress.XtraReports.UI.XRTableCell
        Me.LblMoney2 = New DevExpress.XtraReports.UI.XRTableCell
        Me.txtMoney2 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow11 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell
        Me.LblMoney3 = New DevExpress.XtraReports.UI.XRTableCell
        Me.txtMoney3 = New DevExpress.XtraReports.UI.XRTableCell
        Me.LblMoney4 = New DevExpress.XtraReports.UI.XRTableCell
        Me.txtMoney4 = New DevExpress.XtraReports.UI.XRTableCell
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrPictureBox1 = New DevExpress.XtraReports.UI.XRPictureBox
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
        Me.lblLinkMan = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtMobile = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtAddress = New DevExpress.XtraReports.UI.XRTableCell
        Me.TxtEventID = New DevExpress.XtraReports.UI.XRLabel
        Me.LblEventID = New DevExpress.XtraReports.UI.XRLabel
        Me.LblTitle = New DevExpress.XtraReports.UI.XRLabel
        Me.TxtCorpName = New DevExpress.XtraReports.UI.XRLabel
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblNull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable3})
        Me.Detail.Height = 25
        Me.Detail.Name = "Detail"
        '
        'XrTable3
        '
        Me.XrTable3.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable3.Location = New System.Drawing.Point(0, 0)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.ParentStyleUsing.UseBorders = False
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow8})
        Me.XrTable3.Size = New System.Drawing.Size(725, 25)
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell32, Me.XrTableCell33, Me.XrTableCell34, Me.XrTableCell35, Me.XrTableCell36, Me.TxtAmount, Me.TxtPrice, Me.TxtSum})
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Size = New System.Drawing.Size(725, 25)
        '
        'XrTableCell32
        '
        Me.XrTableCell32.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Me.DataSet1, "Ware.WareID", "")})
        Me.XrTableCell32.ForeColor = System.Drawing.Color.Blue
        Me.XrTableCell32.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell32.Name = "XrTableCell32"
        Me.XrTableCell32.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell32.ParentStyleUsing.UseFont = False
        Me.XrTableCell32.ParentStyleUsing.UseForeColor = False
        Me.XrTableCell32.Size = New System.Drawing.Size(110, 25)
        Me.XrTableCell32.Text = "XrTableCell32"
        Me.XrTableCell32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8})
        Me.DataTable1.TableName = "Ware"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "WareID"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "WareName"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "Unit"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "Material"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "Spec"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "Price"
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "Amount"
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "SumMoney"
        '
        'XrTableCell33
        '
        Me.XrTableCell33.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Me.DataSet1, "Ware.WareName", "")})
        Me.XrTableCell33.ForeColor = System.Drawing.Color.Blue
        Me.XrTableCell33.Location = New System.Drawing.Point(110, 0)
        Me.XrTableCell33.Name = "XrTableCell33"
        Me.XrTableCell33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell33.ParentStyleUsing.UseFont = False
        Me.XrTableCell33.ParentStyleUsing.UseForeColor = False
        Me.XrTableCell33.Size = New System.Drawing.Size(130, 25)
        Me.XrTableCell33.Text = "XrTableCell33"
        Me.XrTableCell33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell34
        '
        Me.XrTableCell34.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Me.DataSet1, "Ware.Unit", "")})
        Me.XrTableCell34.ForeColor = System.Drawing.Color.Blue
        Me.XrTableCell34.Location = New System.Drawing.Point(240, 0)
        Me.XrTableCell34.Name = "XrTableCell34"
        Me.XrTableCell34.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell34.ParentStyleUsing.UseFont = False
        Me.XrTableCell34.ParentStyleUsing.UseForeColor = False
        Me.XrTableCell34.Size = New System.Drawing.Size(70, 25)
        Me.XrTableCell34.Text = "XrTableCell34"
        Me.XrTableCell34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell35
        '
        Me.XrTableCell35.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Me.DataSet1, "Ware.Material", "")})
        Me.XrTableCell35.ForeColor = System.Drawing.Color.Blue
        Me.XrTableCell35.Location = New System.Drawing.Point(310, 0)
        Me.XrTableCell35.Name = "XrTableCell35"
        Me.XrTableCell35.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell35.ParentStyleUsing.UseFont = False
        Me.XrTableCell35.ParentStyleUsing.UseForeColor = False
        Me.XrTableCell35.Size = New System.Drawing.Size(80, 25)
        Me.XrTableCell35.Text = "XrTableCell35"
        Me.XrTableCell35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell36
        '
        Me.XrTableCell36.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Me.DataSet1, "Ware.Spec", "")})
        Me.XrTableCell36.ForeColor = System.Drawing.Color.Blue
        Me.XrTableCell36.Location = New System.Drawing.Point(390, 0)
        Me.XrTableCell36.Name = "XrTableCell36"
        Me.XrTableCell36.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell36.ParentStyleUsing.UseFont = False
        Me.XrTableCell36.ParentStyleUsing.UseForeColor = False
        Me.XrTableCell36.Size = New System.Drawing.Size(85, 25)
        Me.XrTableCell36.Text = "XrTableCell36"
        Me.XrTableCell36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtAmount
        '
        Me.TxtAmount.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Me.DataSet1, "Ware.Amount", "")})
        Me.TxtAmount.ForeColor = System.Drawing.Color.Blue
        Me.TxtAmount.Location = New System.Drawing.Point(475, 0)
        Me.TxtAmount.Name = "TxtAmount"
        Me.TxtAmount.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 15, 0, 0, 100.0!)
        Me.TxtAmount.ParentStyleUsing.UseFont = False
        Me.TxtAmount.ParentStyleUsing.UseForeColor = False
        Me.TxtAmount.Size = New System.Drawing.Size(67, 25)
        Me.TxtAmount.Text = "TxtAmount"
        Me.TxtAmount.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'TxtPrice
        '
        Me.TxtPrice.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Me.DataSet1, "Ware.Price", "")})
        Me.TxtPrice.ForeColor = System.Drawing.Color.Blue
        Me.TxtPrice.Location = New System.Drawing.Point(542, 0)
        Me.TxtPrice.Name = "TxtPrice"
        Me.TxtPrice.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 15, 0, 0, 100.0!)
        Me.TxtPrice.ParentStyleUsing.UseFont = False
        Me.TxtPrice.ParentStyleUsing.UseForeColor = False
        Me.TxtPrice.Size = New System.Drawing.Size(93, 25)
        Me.TxtPrice.Text = "TxtPrice"
        Me.TxtPrice.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'TxtSum
        '
        Me.TxtSum.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Me.DataSet1, "Ware.SumMoney", "")})
        Me.TxtSum.ForeColor = System.Drawing.Color.Blue
        Me.TxtSum.Location = New System.Drawing.Point(635, 0)
        Me.TxtSum.Name = "TxtSum"
        Me.TxtSum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 15, 0, 0, 100.0!)
        Me.TxtSum.ParentStyleUsing.UseForeColor = False
        Me.TxtSum.Size = New System.Drawing.Size(90, 25)
        Me.TxtSum.Text = "TxtSum"
        Me.TxtSum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1, Me.XrTable2})
        Me.GroupHeader1.Height = 75
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrTable1
        '
        Me.XrTable1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable1.Location = New System.Drawing.Point(0, 0)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.ParentStyleUsing.UseBorders = False
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.Size = New System.Drawing.Size(725, 25)
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.LblDateEvent, Me.TxtDateEvent, Me.LblEventMan, Me.TxtEventMan, Me.LblShouldMan, Me.TxtShouldMan})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Size = New System.Drawing.Size(725, 25)
        '
        'LblDateEvent
        '
        Me.LblDateEvent.Location = New System.Drawing.Point(0, 0)
        Me.LblDateEvent.Multiline = True
        Me.LblDateEvent.Name = "LblDateEvent"
        Me.LblDateEvent.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblDateEvent.ParentStyleUsing.UseFont = False
        Me.LblDateEvent.Size = New System.Drawing.Size(76, 25)
        Me.LblDateEvent.Text = "采购日期"
        Me.LblDateEvent.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtDateEvent
        '
        Me.TxtDateEvent.ForeColor = System.Drawing.Color.Blue
        Me.TxtDateEvent.Location = New System.Drawing.Point(76, 0)
        Me.TxtDateEvent.Name = "TxtDateEvent"
        Me.TxtDateEvent.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtDateEvent.ParentStyleUsing.UseForeColor = False
        Me.TxtDateEvent.Size = New System.Drawing.Size(164, 25)
        Me.TxtDateEvent.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblEventMan
        '
        Me.LblEventMan.Location = New System.Drawing.Point(240, 0)
        Me.LblEventMan.Name = "LblEventMan"
        Me.LblEventMan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblEventMan.ParentStyleUsing.UseFont = False
        Me.LblEventMan.Size = New System.Drawing.Size(83, 25)
        Me.LblEventMan.Text = "采  购  人"
        Me.LblEventMan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtEventMan
        '
        Me.TxtEventMan.ForeColor = System.Drawing.Color.Blue
        Me.TxtEventMan.Location = New System.Drawing.Point(323, 0)
        Me.TxtEventMan.Name = "TxtEventMan"
        Me.TxtEventMan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtEventMan.ParentStyleUsing.UseForeColor = False
        Me.TxtEventMan.Size = New System.Drawing.Size(166, 25)
        Me.TxtEventMan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblShouldMan
        '
        Me.LblShouldMan.Location = New System.Drawing.Point(489, 0)
        Me.LblShouldMan.Name = "LblShouldMan"
        Me.LblShouldMan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblShouldMan.ParentStyleUsing.UseFont = False
        Me.LblShouldMan.Size = New System.Drawing.Size(76, 25)
        Me.LblShouldMan.Text = "应  付  款"
        Me.LblShouldMan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtShouldMan
        '
        Me.TxtShouldMan.ForeColor = System.Drawing.Color.Blue
        Me.TxtShouldMan.Location = New System.Drawing.Point(565, 0)
        Me.TxtShouldMan.Name = "TxtShouldMan"
        Me.TxtShouldMan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtShouldMan.ParentStyleUsing.UseForeColor = False
        Me.TxtShouldMan.Size = New System.Drawing.Size(160, 25)
        Me.TxtShouldMan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTable2
        '
        Me.XrTable2.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable2.Location = New System.Drawing.Point(0, 25)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.ParentStyleUsing.UseBorders = False
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow6, Me.XrTableRow5})
        Me.XrTable2.Size = New System.Drawing.Size(725, 50)
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell30})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Size = New System.Drawing.Size(725, 25)
        '
        'XrTableCell30
        '
        Me.XrTableCell30.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell30.Name = "XrTableCell30"
        Me.XrTableCell30.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell30.ParentStyleUsing.UseFont = False
        Me.XrTableCell30.Size = New System.Drawing.Size(725, 25)
        Me.XrTableCell30.Text = "商品明细"
        Me.XrTableCell30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell23, Me.XrTableCell28, Me.XrTableCell24, Me.XrTableCell27, Me.XrTableCell26, Me.XrTableCell25, Me.XrTableCell29, Me.XrTableCell2})
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Size = New System.Drawing.Size(725, 25)
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell23.ParentStyleUsing.UseFont = False
        Me.XrTableCell23.Size = New System.Drawing.Size(110, 25)
        Me.XrTableCell23.Text = "商品编号"
        Me.XrTableCell23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell28
        '
        Me.XrTableCell28.Location = New System.Drawing.Point(110, 0)
        Me.XrTableCell28.Name = "XrTableCell28"
        Me.XrTableCell28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell28.ParentStyleUsing.UseFont = False
        Me.XrTableCell28.Size = New System.Drawing.Size(130, 25)
        Me.XrTableCell28.Text = "商品名称"
        Me.XrTableCell28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell24
        '
        Me.XrTableCell24.Location = New System.Drawing.Point(240, 0)
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell24.ParentStyleUsing.UseFont = False
        Me.XrTableCell24.Size = New System.Drawing.Size(70, 25)
        Me.XrTableCell24.Text = "单位"
        Me.XrTableCell24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell27
        '
        Me.XrTableCell27.Location = New System.Drawing.Point(310, 0)
        Me.XrTableCell27.Name = "XrTableCell27"
        Me.XrTableCell27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell27.ParentStyleUsing.UseFont = False
        Me.XrTableCell27.Size = New System.Drawing.Size(80, 25)
        Me.XrTableCell27.Text = "牌号"
        Me.XrTableCell27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Location = New System.Drawing.Point(390, 0)
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell26.ParentStyleUsing.UseFont = False
        Me.XrTableCell26.Size = New System.Drawing.Size(85, 25)
        Me.XrTableCell26.Text = "规格"
        Me.XrTableCell26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Location = New System.Drawing.Point(475, 0)
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell25.ParentStyleUsing.UseFont = False
        Me.XrTableCell25.Size = New System.Drawing.Size(67, 25)
        Me.XrTableCell25.Text = "数量"
        Me.XrTableCell25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell29
        '
        Me.XrTableCell29.Location = New System.Drawing.Point(542, 0)
        Me.XrTableCell29.Name = "XrTableCell29"
        Me.XrTableCell29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell29.ParentStyleUsing.UseFont = False
        Me.XrTableCell29.Size = New System.Drawing.Size(93, 25)
        Me.XrTableCell29.Text = "单价"
        Me.XrTableCell29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Location = New System.Drawing.Point(635, 0)
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell2.Size = New System.Drawing.Size(90, 25)
        Me.XrTableCell2.Text = "金额"
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel7, Me.TxtCorpAddress, Me.XrLabel5, Me.TxtCorpFax, Me.XrLabel3, Me.TxtCorpPhone, Me.LblNull})
        Me.GroupFooter1.Height = 128
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'XrLabel7
        '
        Me.XrLabel7.Location = New System.Drawing.Point(475, 110)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.Size = New System.Drawing.Size(50, 18)
        Me.XrLabel7.Text = "厂址："
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TxtCorpAddress
        '
        Me.TxtCorpAddress.ForeColor = System.Drawing.Color.Blue
        Me.TxtCorpAddress.Location = New System.Drawing.Point(517, 110)
        Me.TxtCorpAddress.Name = "TxtCorpAddress"
        Me.TxtCorpAddress.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtCorpAddress.ParentStyleUsing.UseForeColor = False
        Me.TxtCorpAddress.Size = New System.Drawing.Size(208, 18)
        Me.TxtCorpAddress.Text = "TxtCorpAddress"
        Me.TxtCorpAddress.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel5
        '
        Me.XrLabel5.Location = New System.Drawing.Point(293, 110)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.Size = New System.Drawing.Size(50, 18)
        Me.XrLabel5.Text = "传真："
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TxtCorpFax
        '
        Me.TxtCorpFax.ForeColor = System.Drawing.Color.Blue
        Me.TxtCorpFax.Location = New System.Drawing.Point(332, 110)
        Me.TxtCorpFax.Name = "TxtCorpFax"
        Me.TxtCorpFax.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtCorpFax.ParentStyleUsing.UseForeColor = False
        Me.TxtCorpFax.Size = New System.Drawing.Size(143, 18)
        Me.TxtCorpFax.Text = "TxtCorpFax"
        Me.TxtCorpFax.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel3
        '
        Me.XrLabel3.Location = New System.Drawing.Point(8, 110)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.Size = New System.Drawing.Size(50, 18)
        Me.XrLabel3.Text = "电话："
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TxtCorpPhone
        '
        Me.TxtCorpPhone.ForeColor = System.Drawing.Color.Blue
        Me.TxtCorpPhone.Location = New System.Drawing.Point(52, 110)
        Me.TxtCorpPhone.Name = "TxtCorpPhone"
        Me.TxtCorpPhone.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtCorpPhone.ParentStyleUsing.UseForeColor = False
        Me.TxtCorpPhone.Size = New System.Drawing.Size(241, 18)
        Me.TxtCorpPhone.Text = "TxtCorpPhone"
        Me.TxtCorpPhone.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblNull
        '
        Me.LblNull.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.LblNull.Location = New System.Drawing.Point(0, 0)
        Me.LblNull.Name = "LblNull"
        Me.LblNull.ParentStyleUsing.UseBorders = False
        Me.LblNull.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow7, Me.XrTableRow14, Me.XrTableRow12, Me.XrTableRow10, Me.XrTableRow11})
        Me.LblNull.Size = New System.Drawing.Size(725, 108)
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.LblRemark, Me.TxtSumMoneyLarge, Me.TxtSumMoney})
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.Size = New System.Drawing.Size(725, 25)
        '
        'LblRemark
        '
        Me.LblRemark.Location = New System.Drawing.Point(0, 0)
        Me.LblRemark.Name = "LblRemark"
        Me.LblRemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblRemark.ParentStyleUsing.UseFont = False
        Me.LblRemark.Size = New System.Drawing.Size(110, 25)
        Me.LblRemark.Text = "合         计"
        Me.LblRemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtSumMoneyLarge
        '
        Me.TxtSumMoneyLarge.BorderColor = System.Drawing.Color.Black
        Me.TxtSumMoneyLarge.ForeColor = System.Drawing.Color.Blue
        Me.TxtSumMoneyLarge.Location = New System.Drawing.Point(110, 0)
        Me.TxtSumMoneyLarge.Name = "TxtSumMoneyLarge"
        Me.TxtSumMoneyLarge.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtSumMoneyLarge.ParentStyleUsing.UseBorderColor = False
        Me.TxtSumMoneyLarge.ParentStyleUsing.UseFont = False
        Me.TxtSumMoneyLarge.ParentStyleUsing.UseForeColor = False
        Me.TxtSumMoneyLarge.Size = New System.Drawing.Size(525, 25)
        Me.TxtSumMoneyLarge.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtSumMoney
        '
        Me.TxtSumMoney.ForeColor = System.Drawing.Color.Blue
        Me.TxtSumMoney.Location = New System.Drawing.Point(635, 0)
        Me.TxtSumMoney.Name = "TxtSumMoney"
        Me.TxtSumMoney.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 15, 0, 0, 100.0!)
        Me.TxtSumMoney.ParentStyleUsing.UseForeColor = False
        Me.TxtSumMoney.Size = New System.Drawing.Size(90, 25)
        Me.TxtSumMoney.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow14
        '
        Me.XrTableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell7, Me.TxtRemark})
        Me.XrTableRow14.Name = "XrTableRow14"
        Me.XrTableRow14.Size = New System.Drawing.Size(725, 25)
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell7.Size = New System.Drawing.Size(110, 25)
        Me.XrTableCell7.Text = "备　　注"
        Me.XrTableCell7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtRemark
        '
        Me.TxtRemark.ForeColor = System.Drawing.Color.Blue
        Me.TxtRemark.Location = New System.Drawing.Point(110, 0)
        Me.TxtRemark.Name = "TxtRemark"
        Me.TxtRemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 2, 0, 0, 100.0!)
        Me.TxtRemark.ParentStyleUsing.UseForeColor = False
        Me.TxtRemark.Size = New System.Drawing.Size(615, 25)
        Me.TxtRemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow12
        '
        Me.XrTableRow12.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell11})
        Me.XrTableRow12.Name = "XrTableRow12"
        Me.XrTableRow12.Size = New System.Drawing.Size(725, 8)
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell11.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell11.ParentStyleUsing.UseBorders = False
        Me.XrTableCell11.Size = New System.Drawing.Size(725, 8)
        '
        'XrTableRow10
        '
        Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.LblMoney1, Me.txtMoney1, Me.LblMoney2, Me.txtMoney2})
        Me.XrTableRow10.Name = "XrTableRow10"
        Me.XrTableRow10.Size = New System.Drawing.Size(725, 25)
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell1.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell1.ParentStyleUsing.UseBorders = False
        Me.XrTableCell1.Size = New System.Drawing.Size(76, 25)
        Me.XrTableCell1.Text = "说"
        Me.XrTableCell1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'LblMoney1
        '
        Me.LblMoney1.Location = New System.Drawing.Point(76, 0)
        Me.LblMoney1.Name = "LblMoney1"
        Me.LblMoney1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblMoney1.Size = New System.Drawing.Size(133, 25)
        Me.LblMoney1.Text = "往来应付款"
        Me.LblMoney1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'txtMoney1
        '
        Me.txtMoney1.ForeColor = System.Drawing.Color.Blue
        Me.txtMoney1.Location = New System.Drawing.Point(209, 0)
        Me.txtMoney1.Name = "txtMoney1"
        Me.txtMoney1.Padding = New DevExpress.XtraPrinting.PaddingInfo(15, 15, 0, 0, 100.0!)
        Me.txtMoney1.ParentStyleUsing.UseForeColor = False
        Me.txtMoney1.Size = New System.Drawing.Size(208, 25)
        Me.txtMoney1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'LblMoney2
        '
        Me.LblMoney2.Location = New System.Drawing.Point(417, 0)
        Me.LblMoney2.Name = "LblMoney2"
        Me.LblMoney2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblMoney2.Size = New System.Drawing.Size(129, 25)
        Me.LblMoney2.Text = "本次应付款"
        Me.LblMoney2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'txtMoney2
        '
        Me.txtMoney2.ForeColor = System.Drawing.Color.Blue
        Me.txtMoney2.Location = New System.Drawing.Point(546, 0)
        Me.txtMoney2.Name = "txtMoney2"
        Me.txtMoney2.Padding = New DevExpress.XtraPrinting.PaddingInfo(15, 15, 0, 0, 100.0!)
        Me.txtMoney2.ParentStyleUsing.UseForeColor = False
        Me.txtMoney2.Size = New System.Drawing.Size(179, 25)
        Me.txtMoney2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow11
        '
        Me.XrTableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell8, Me.LblMoney3, Me.txtMoney3, Me.LblMoney4, Me.txtMoney4})
        Me.XrTableRow11.Name = "XrTableRow11"
        Me.XrTableRow11.Size = New System.Drawing.Size(725, 25)
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell8.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell8.ParentStyleUsing.UseBorders = False
        Me.XrTableCell8.Size = New System.Drawing.Size(76, 25)
        Me.XrTableCell8.Text = "明"
        Me.XrTableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'LblMoney3
        '
        Me.LblMoney3.Location = New System.Drawing.Point(76, 0)
        Me.LblMoney3.Name = "LblMoney3"
        Me.LblMoney3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblMoney3.Size = New System.Drawing.Size(133, 25)
        Me.LblMoney3.Text = "本次实付款"
        Me.LblMoney3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'txtMoney3
        '
        Me.txtMoney3.ForeColor = System.Drawing.Color.Blue
        Me.txtMoney3.Location = New System.Drawing.Point(209, 0)
        Me.txtMoney3.Name = "txtMoney3"
        Me.txtMoney3.Padding = New DevExpress.XtraPrinting.PaddingInfo(15, 15, 0, 0, 100.0!)
        Me.txtMoney3.ParentStyleUsing.UseForeColor = False
        Me.txtMoney3.Size = New System.Drawing.Size(208, 25)
        Me.txtMoney3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'LblMoney4
        '
        Me.LblMoney4.Location = New System.Drawing.Point(417, 0)
        Me.LblMoney4.Name = "LblMoney4"
        Me.LblMoney4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblMoney4.Size = New System.Drawing.Size(129, 25)
        Me.LblMoney4.Text = "累计应付款"
        Me.LblMoney4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'txtMoney4
        '
        Me.txtMoney4.ForeColor = System.Drawing.Color.Blue
        Me.txtMoney4.Location = New System.Drawing.Point(546, 0)
        Me.txtMoney4.Name = "txtMoney4"
        Me.txtMoney4.Padding = New DevExpress.XtraPrinting.PaddingInfo(15, 15, 0, 0, 100.0!)
        Me.txtMoney4.ParentStyleUsing.UseForeColor = False
        Me.txtMoney4.Size = New System.Drawing.Size(179, 25)
        Me.txtMoney4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPictureBox1, Me.XrTable5, Me.TxtEventID, Me.LblEventID, Me.LblTitle, Me.TxtCorpName})
        Me.ReportHeader.Height = 127
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrPictureBox1
        '
        Me.XrPictureBox1.Location = New System.Drawing.Point(217, 4)
        Me.XrPictureBox1.Name = "XrPictureBox1"
        Me.XrPictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.XrPictureBox1.Sizing = DevExpress.XtraPrinting.ImageSizeMode.ZoomImage
        '
        'XrTable5
        '
        Me.XrTable5.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable5.Location = New System.Drawing.Point(0, 71)
        Me.XrTable5.Name = "XrTable5"
        Me.XrTable5.ParentStyleUsing.UseBorders = False
        Me.XrTable5.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4, Me.XrTableRow9})
        Me.XrTable5.Size = New System.Drawing.Size(725, 50)
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.LblObject, Me.TxtObject, Me.XrTableCell3, Me.TxtLinkMan, Me.XrTableCell5, Me.TxtPhone})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Size = New System.Drawing.Size(725, 25)
        '
        'LblObject
        '
        Me.LblObject.Location = New System.Drawing.Point(0, 0)
        Me.LblObject.Multiline = True
        Me.LblObject.Name = "LblObject"
        Me.LblObject.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblObject.ParentStyleUsing.UseFont = False
        Me.LblObject.Size = New System.Drawing.Size(76, 25)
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
        Me.TxtObject.Size = New System.Drawing.Size(164, 25)
        Me.TxtObject.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Location = New System.Drawing.Point(240, 0)
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell3.ParentStyleUsing.UseFont = False
        Me.XrTableCell3.Size = New System.Drawing.Size(83, 25)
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
        Me.TxtLinkMan.Size = New System.Drawing.Size(166, 25)
        Me.TxtLinkMan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Location = New System.Drawing.Point(489, 0)
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell5.ParentStyleUsing.UseFont = False
        Me.XrTableCell5.Size = New System.Drawing.Size(76, 25)
        Me.XrTableCell5.Text = "电      话"
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtPhone
        '
        Me.TxtPhone.ForeColor = System.Drawing.Color.Blue
        Me.TxtPhone.Location = New System.Drawing.Point(565, 0)
        Me.TxtPhone.Name = "TxtPhone"
        Me.TxtPhone.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtPhone.ParentStyleUsing.UseForeColor = False
        Me.TxtPhone.Size = New System.Drawing.Size(160, 25)
        Me.TxtPhone.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow9
        '
        Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.LblMobile, Me.TxtFax, Me.lblLinkMan, Me.TxtMobile, Me.XrTableCell4, Me.TxtAddress})
        Me.XrTableRow9.Name = "XrTableRow9"
        Me.XrTableRow9.Size = New System.Drawing.Size(725, 25)
        '
        'LblMobile
        '
        Me.LblMobile.Location = New System.Drawing.Point(0, 0)
        Me.LblMobile.Name = "LblMobile"
        Me.LblMobile.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblMobile.ParentStyleUsing.UseFont = False
        Me.LblMobile.Size = New System.Drawing.Size(76, 25)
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
        Me.TxtFax.Size = New System.Drawing.Size(164, 25)
        Me.TxtFax.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblLinkMan
        '
        Me.lblLinkMan.Location = New System.Drawing.Point(240, 0)
        Me.lblLinkMan.Name = "lblLinkMan"
        Me.lblLinkMan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblLinkMan.ParentStyleUsing.UseFont = False
        Me.lblLinkMan.Size = New System.Drawing.Size(83, 25)
        Me.lblLinkMan.Text = "手        机"
        Me.lblLinkMan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtMobile
        '
        Me.TxtMobile.ForeColor = System.Drawing.Color.Blue
        Me.TxtMobile.Location = New System.Drawing.Point(323, 0)
        Me.TxtMobile.Name = "TxtMobile"
        Me.TxtMobile.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtMobile.ParentStyleUsing.UseForeColor = False
        Me.TxtMobile.Size = New System.Drawing.Size(166, 25)
        Me.TxtMobile.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Location = New System.Drawing.Point(489, 0)
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell4.Size = New System.Drawing.Size(76, 25)
        Me.XrTableCell4.Text = "地       址"
        Me.XrTableCell4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtAddress
        '
        Me.TxtAddress.ForeColor = System.Drawing.Color.Blue
        Me.TxtAddress.Location = New System.Drawing.Point(565, 0)
        Me.TxtAddress.Name = "TxtAddress"
        Me.TxtAddress.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtAddress.ParentStyleUsing.UseForeColor = False
        Me.TxtAddress.Size = New System.Drawing.Size(160, 25)
        Me.TxtAddress.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TxtEventID
        '
        Me.TxtEventID.ForeColor = System.Drawing.Color.Blue
        Me.TxtEventID.Location = New System.Drawing.Point(596, 50)
        Me.TxtEventID.Name = "TxtEventID"
        Me.TxtEventID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtEventID.ParentStyleUsing.UseForeColor = False
        Me.TxtEventID.Size = New System.Drawing.Size(129, 18)
        Me.TxtEventID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblEventID
        '
        Me.LblEventID.Location = New System.Drawing.Point(517, 50)
        Me.LblEventID.Name = "LblEventID"
        Me.LblEventID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblEventID.Size = New System.Drawing.Size(79, 18)
        Me.LblEventID.Text = "采购单号："
        Me.LblEventID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LblTitle
        '
        Me.LblTitle.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitle.Location = New System.Drawing.Point(282, 33)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LblTitle.ParentStyleUsing.UseFont = False
        Me.LblTitle.Size = New System.Drawing.Size(225, 25)
        Me.LblTitle.Text = "商 品 采 购 单"
        Me.LblTitle.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtCorpName
        '
        Me.TxtCorpName.Font = New System.Drawing.Font("宋体", 16.0!, System.Drawing.FontStyle.Bold)
        Me.TxtCorpName.ForeColor = System.Drawing.Color.Black
        Me.TxtCorpName.Location = New System.Drawing.Point(267, 0)
        Me.TxtCorpName.Name = "TxtCorpName"
        Me.TxtCorpName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TxtCorpName.ParentStyleUsing.UseFont = False
        Me.TxtCorpName.ParentStyleUsing.UseForeColor = False
        Me.TxtCorpName.Size = New System.Drawing.Size(341, 33)
        Me.TxtCorpName.Text = "示例公司"
        Me.TxtCorpName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'RptWareInOut
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.GroupHeader1, Me.GroupFooter1, Me.ReportHeader})
        Me.DataSource = Me.DataSet1
        Me.Margins = New System.Drawing.Printing.Margins(50, 53, 40, 20)
        Me.PageHeight = 585
        Me.PageWidth = 828
        Me.PaperKind = System.Drawing.Printing.PaperKind.Custom
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblNull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrTable3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow8 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell32 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell33 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell34 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell35 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell36 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtAmount As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtPrice As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents LblDateEvent As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtDateEvent As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents LblEventMan As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtEventMan As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents LblShouldMan As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtShouldMan As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell30 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell23 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell28 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell24 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell27 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell26 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell25 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell29 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents TxtEventID As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LblEventID As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LblTitle As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LblNull As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow7 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents LblRemark As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtSumMoneyLarge As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents XrTable5 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents LblObject As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtObject As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtLinkMan As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtPhone As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow9 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents LblMobile As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtFax As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents lblLinkMan As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtAddress As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtCorpName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtSum As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents TxtMobile As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtSumMoney As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow10 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents LblMoney1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents txtMoney2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow11 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents LblMoney3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents txtMoney4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents txtMoney1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents LblMoney2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents txtMoney3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents LblMoney4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow12 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow14 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TxtRemark As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents TxtCorpAddress As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents TxtCorpFax As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents TxtCorpPhone As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrPictureBox1 As DevExpress.XtraReports.UI.XRPictureBox
End Class
