/*
 * Builds a printable report for one stock-in bill entirely in code. The page header holds the
 * title, the bill's fields and the column captions. The detail band gets one bound text box per
 * column, and the footer holds the deal date, deal man and remark. The detail list becomes the
 * data source, giving one detail band per item.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using DataDynamics.ActiveReports;

namespace Stock
{
    /// <summary>
    /// 物品入库单报表:表头为入库单信息,明细为入库物品
    /// </summary>
    public class RptStokcWareIn : DataDynamics.ActiveReports.ActiveReport3
    {
        private PageHeader pageHeader = new PageHeader();
        private Detail detail = new Detail();
        private PageFooter pageFooter = new PageFooter();

        // 明细列:标题,字段,宽度(英寸),格式
        private static readonly string[] ColCaption = { "物品编号", "物品名称", "单位", "牌号", "规格", "设备", "数量", "单价", "备注" };
        /// <summary>
        /// The four column arrays are parallel, and the loop indexes all of them by ColCaption's
        /// length, so they must stay the same length. The widths add up to 7.27 inches, the width
        /// of the title and of the rule lines.
        /// </summary>
        private static readonly string[] ColField = { "WareID", "WareName", "Unit", "Material", "Spec", "Equipment", "SumCount", "EveryPrice", "Remark" };
        private static readonly float[] ColWidth = { 0.9F, 1.4F, 0.5F, 0.8F, 0.9F, 0.8F, 0.65F, 0.65F, 0.67F };
        /// <summary>
        /// An empty entry means no format. 0.## shows a count of 3.5 as 3.5, while 0.00 shows a
        /// price of 3.5 as 3.50.
        /// </summary>
        private static readonly string[] ColFormat = { "", "", "", "", "", "", "0.##", "0.00", "" };

        public RptStokcWareIn(MELSALIN.Model.StockWareIn model, IList<MELSALIN.Model.StockWareInDetail> list)
        {
            Sections.Add(pageHeader);
            Sections.Add(detail);
            Sections.Add(pageFooter);

            pageHeader.Height = 1.4F;
            pageHeader.Controls.Add(new Label { Text = "物品入库单", Font = new Font("宋体", 16F, FontStyle.Bold), Location = new PointF(0F, 0F), Size = new SizeF(7.27F, 0.4F), Alignment = StringAlignment.Center });
            // Header fields sit in three 2.4-inch slots at x = 0, 2.4 and 4.8, matching the fixed
            // width AddText gives every label.
            AddText(pageHeader, "单据编号:" + model.BillID, 0F, 0.5F);
            AddText(pageHeader, "来源单据:" + model.SourceBillName, 2.4F, 0.5F);
            AddText(pageHeader, "来源单号:" + model.SoruceBillID, 4.8F, 0.5F);
            AddText(pageHeader, "生产部门:" + model.ProduceDepartment, 0F, 0.75F);
            AddText(pageHeader, "交验日期:" + model.CheckDate.ToString("yyyy-MM-dd"), 2.4F, 0.75F);
            AddText(pageHeader, "交 验 人:" + model.CheckMan, 4.8F, 0.75F);
            // x advances by each column's width, so a caption and its bound text box start at the
            // same offset. For example, the third column starts at 0.9 + 1.4 = 2.3.
            float x = 0F;
            for (int i = 0; i < ColCaption.Length; i++)
            {
                pageHeader.Controls.Add(new Label { Text = ColCaption[i], Location = new PointF(x, 1.1F), Size = new SizeF(ColWidth[i], 0.25F) });
                detail.Controls.Add(new TextBox { DataField = ColField[i], OutputFormat = ColFormat[i], Location = new PointF(x, 0.02F), Size = new SizeF(ColWidth[i], 0.25F) });
                x += ColWidth[i];
            }
            pageHeader.Controls.Add(new Line { Location = new PointF(0F, 1.05F), Size = new SizeF(7.27F, 0F) });
            pageHeader.Controls.Add(new Line { Location = new PointF(0F, 1.38F), Size = new SizeF(7.27F, 0F) });
            detail.Height = 0.3F;

            pageFooter.Height = 0.6F;
            pageFooter.Controls.Add(new Line { Location = new PointF(0F, 0F), Size = new SizeF(7.27F, 0F) });
            AddText(pageFooter, "制单日期:" + model.DealDate.ToString("yyyy-MM-dd"), 0F, 0.1F);
            AddText(pageFooter, "制 单 人:" + model.DealMan, 2.4F, 0.1F);
            AddText(pageFooter, "备    注:" + model.Remark, 0F, 0.35F);

            DataSource = list;
        }

        private static void AddText(Section section, string strText, float x, float y)
        {
            section.Controls.Add(new Label { Text = strText, Location = new PointF(x, y), Size = new SizeF(2.4F, 0.25F) });
        }
    }
}
