/*
 * Prints a grid with a bold header showing the given title and today's date, plus a page-number
 * footer. The grid is scaled to the page width and shown in a preview dialog first.
 */
using System;
using System.Drawing;
using C1.Win.C1FlexGrid;

namespace Stock
{
    /// <summary>
    /// 库存模块公共方法
    /// </summary>
    public static class Global
    {
        /// <summary>
        /// 打印列表:以窗体标题为表头,页脚显示页码
        /// </summary>
        public static void PrintFlexGrid(C1FlexGrid FlexGrid, string strTitle)
        {
            FlexGrid.PrintParameters.HeaderFont = new Font("宋体", 12F, FontStyle.Bold);
            FlexGrid.PrintParameters.Header = strTitle + "\r\n打印日期:" + DateTime.Today.ToString("yyyy-MM-dd");
            FlexGrid.PrintParameters.Footer = "第{0}页共{1}页";
            FlexGrid.PrintGrid(strTitle, PrintGridFlags.FitToPageWidth | PrintGridFlags.ShowPreviewDialog);
        }
    }
}
