''' <summary>
''' 应付实付单 / 应收实收单: FrmShouldPay、FrmShouldReceipt 设置标题 lblTitle、金额列名 Lbltitle1/Lbltitle2、
''' 合计 lblSum1/lblSum2，并把明细表格的九列 (单据号、类别、收/付款人、日期、支付方式、流水号、应付/应收、实付/实收、说明)
''' 逐行加到 DataSet1 的 Table1 (Column1-Column9) 中，明细带按行打印。
''' </summary>
Public Class RptReceiptPayDetail

End Class
