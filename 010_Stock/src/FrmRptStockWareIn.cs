/*
 * Form that reports stock-in quantities grouped by ware name, spec and material for a date range.
 * On load it sets the range from the first of this month to today and runs the query at once. The
 * query fills the grid and the total label, which the print and Excel export buttons then use.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Text;
using System.Windows.Forms;
using System.Data;
using MELSALIN.BLL;
using MELSALIN.Model;

namespace Stock
{
    public class FrmRptStockWareIn : Form
    {
        private IContainer components;
        private SplitContainer splitContainer1;
        private GroupBox groupBox1;
        private GroupBox groupBox2;
        internal DateTimePicker DateSmall;
        internal DateTimePicker DateLarge;
        private Label label1;
        private Label label2;
        internal Label LblSumCount;
        private Button btnFind;
        internal C1.Win.C1FlexGrid.C1FlexGrid FlexGridReport;
        private ToolStrip ToolOrderBar;
        private ToolStripButton ToolPrintBookOrder;
        private ToolStripButton ToolExcelBookOrder;

        /// <summary>
        /// 入库明细实例
        /// </summary>
        private MELSALIN.BLL.StockWareInDetail MyBllStockWareInDetail = new MELSALIN.BLL.StockWareInDetail();

        public FrmRptStockWareIn()
        {
            InitializeComponent();
        }

        // 窗体加载事件
        private void FrmRptStockWareIn_Load(object sender, EventArgs e)
        {
            // Today.AddDays(1 - Day) moves back to the 1st: on the 17th it adds -16 days.
            DateSmall.Value = DateTime.Today.AddDays(1 - DateTime.Today.Day);
            DateLarge.Value = DateTime.Today;
            btnFind_Click(sender, e);
        }

        //查询:按物品名称,规格,牌号统计日期范围内的入库数量
        internal void btnFind_Click(object sender, EventArgs e)
        {
            decimal SumCount = 0;
            // Cutting back to one row keeps only the header, so a repeated query replaces the rows
            // instead of adding to them.
            FlexGridReport.Rows.Count = 1;
            // 结束日期包含当天全天
            DataTable dt = MyBllStockWareInDetail.GetStockWareInDetailReport(DateSmall.Value.Date, DateLarge.Value.Date.AddDays(1).AddSeconds(-1)).Tables[0];
            foreach (DataRow dr in dt.Rows)
            {
                // The label total adds only SumAmount. The leading tab in AddItem leaves the first
                // grid column empty. "0.##" shows 12.50 as "12.5" and 3.00 as "3".
                SumCount += Convert.ToDecimal(dr["SumAmount"]);
                // 列:物品名称,规格,牌号,入库数量,同名物品合计
                FlexGridReport.AddItem("\t" + dr["WareName"].ToString().Trim() + "\t" + dr["Spec"].ToString().Trim()
                    + "\t" + dr["Material"].ToString().Trim() + "\t" + Convert.ToDecimal(dr["SumAmount"]).ToString("0.##")
                    + "\t" + Convert.ToDecimal(dr["SumWareInCount"]).ToString("0.##"));
            }
            LblSumCount.Text = "合计数量:" + SumCount.ToString("0.##");
        }

        // 打印列表
        private void ToolPrintBookOrder_Click(object sender, EventArgs e)
        {
            // The print title repeats the date range and the current total, so it reflects the
            // last query.
            Global.PrintFlexGrid(FlexGridReport, Text + " " + DateSmall.Value.ToString("yyyy-MM-dd") + " 至 " + DateLarge.Value.ToString("yyyy-MM-dd") + " " + LblSumCount.Text);
        }

        // 导出Excel
        private void ToolExcelBookOrder_Click(object sender, EventArgs e)
        {
            SaveFileDialog ExcelFile = new SaveFileDialog();
            ExcelFile.Filter = "Excel文件(*.xls)|*.xls";
            ExcelFile.FilterIndex = 0;
            ExcelFile.ShowDialog();
            // A cancelled dialog leaves FileName empty, so nothing is written.
            if (ExcelFile.FileName != "")
            {
                // IncludeFixedCells also writes the header row to the sheet.
                FlexGridReport.SaveExcel(ExcelFile.FileName, Text, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(FrmRptStockWareIn));
            this.splitContainer1 = new SplitContainer();
            this.groupBox1 = new GroupBox();
            this.label1 = new Label();
            this.DateSmall = new DateTimePicker();
            this.label2 = new Label();
            this.DateLarge = new DateTimePicker();
            this.LblSumCount = new Label();
            this.btnFind = new Button();
            this.groupBox2 = new GroupBox();
            this.FlexGridReport = new C1.Win.C1FlexGrid.C1FlexGrid();
            this.ToolOrderBar = new ToolStrip();
            this.ToolPrintBookOrder = new ToolStripButton();
            this.ToolExcelBookOrder = new ToolStripButton();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            ((ISupportInitialize)(this.FlexGridReport)).BeginInit();
            this.ToolOrderBar.SuspendLayout();
            this.SuspendLayout();
            // 
            // splitContainer1
            // 
            this.splitContainer1.Dock = DockStyle.Fill;
            this.splitContainer1.Location = new System.Drawing.Point(10, 10);
            this.splitContainer1.Name = "splitContainer1";
            this.splitContainer1.Panel1.Controls.Add(this.groupBox1);
            this.splitContainer1.Panel2.Controls.Add(this.groupBox2);
            this.splitContainer1.Size = new System.Drawing.Size(866, 668);
            this.splitContainer1.SplitterDistance = 192;
            this.splitContainer1.TabIndex = 0;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.DateSmall);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.DateLarge);
            this.groupBox1.Controls.Add(this.btnFind);
            this.groupBox1.Controls.Add(this.LblSumCount);
            this.groupBox1.Dock = DockStyle.Fill;
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(192, 668);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "查询条件";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(6, 31);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(59, 12);
            this.label1.Text = "开始日期:";
            // 
            // DateSmall
            // 
            this.DateSmall.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.DateSmall.CustomFormat = "yyyy-MM-dd";
            this.DateSmall.Format = DateTimePickerFormat.Custom;
            this.DateSmall.Location = new System.Drawing.Point(69, 27);
            this.DateSmall.Name = "DateSmall";
            this.DateSmall.Size = new System.Drawing.Size(112, 21);
            this.DateSmall.TabIndex = 0;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(6, 69);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(59, 12);
            this.label2.Text = "结束日期:";
            // 
            // DateLarge
            // 
            this.DateLarge.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.DateLarge.CustomFormat = "yyyy-MM-dd";
            this.DateLarge.Format = DateTimePickerFormat.Custom;
            this.DateLarge.Location = new System.Drawing.Point(69, 66);
            this.DateLarge.Name = "DateLarge";
            this.DateLarge.Size = new System.Drawing.Size(112, 21);
            this.DateLarge.TabIndex = 1;
            // 
            // LblSumCount
            // 
            this.LblSumCount.AutoSize = true;
            this.LblSumCount.Location = new System.Drawing.Point(6, 148);
            this.LblSumCount.Name = "LblSumCount";
            this.LblSumCount.Size = new System.Drawing.Size(59, 12);
            this.LblSumCount.Text = "合计数量:0";
            // 
            // btnFind
            // 
            this.btnFind.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btnFind.Location = new System.Drawing.Point(101, 105);
            this.btnFind.Name = "btnFind";
            this.btnFind.Size = new System.Drawing.Size(80, 23);
            this.btnFind.TabIndex = 2;
            this.btnFind.Text = "查 询(&F) ";
            this.btnFind.UseVisualStyleBackColor = true;
            this.btnFind.Click += new EventHandler(this.btnFind_Click);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.FlexGridReport);
            this.groupBox2.Controls.Add(this.ToolOrderBar);
            this.groupBox2.Dock = DockStyle.Fill;
            this.groupBox2.Location = new System.Drawing.Point(0, 0);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(670, 668);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "统计结果";
            // 
            // FlexGridReport
            // 
            this.FlexGridReport.AllowEditing = false;
            this.FlexGridReport.ColumnInfo = resources.GetString("FlexGridReport.ColumnInfo");
            this.FlexGridReport.Dock = DockStyle.Fill;
            this.FlexGridReport.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None;
            this.FlexGridReport.Font = new System.Drawing.Font("宋体", 10F);
            this.FlexGridReport.Location = new System.Drawing.Point(3, 42);
            this.FlexGridReport.Name = "FlexGridReport";
            this.FlexGridReport.Rows.Count = 1;
            this.FlexGridReport.Rows.DefaultSize = 20;
            this.FlexGridReport.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            this.FlexGridReport.ShowCursor = true;
            this.FlexGridReport.Size = new System.Drawing.Size(664, 623);
            this.FlexGridReport.StyleInfo = resources.GetString("FlexGridReport.StyleInfo");
            this.FlexGridReport.TabIndex = 2;
            // 
            // ToolOrderBar
            // 
            this.ToolOrderBar.Items.AddRange(new ToolStripItem[] {
            this.ToolPrintBookOrder,
            this.ToolExcelBookOrder});
            this.ToolOrderBar.Location = new System.Drawing.Point(3, 17);
            this.ToolOrderBar.Name = "ToolOrderBar";
            this.ToolOrderBar.RenderMode = ToolStripRenderMode.System;
            this.ToolOrderBar.Size = new System.Drawing.Size(664, 25);
            this.ToolOrderBar.TabIndex = 1;
            this.ToolOrderBar.Text = "ToolStrip2";
            // 
            // ToolPrintBookOrder
            // 
            this.ToolPrintBookOrder.Image = ((System.Drawing.Image)(resources.GetObject("ToolPrintBookOrder.Image")));
            this.ToolPrintBookOrder.Name = "ToolPrintBookOrder";
            this.ToolPrintBookOrder.Size = new System.Drawing.Size(73, 22);
            this.ToolPrintBookOrder.Text = "打印列表";
            this.ToolPrintBookOrder.Click += new EventHandler(this.ToolPrintBookOrder_Click);
            // 
            // ToolExcelBookOrder
            // 
            this.ToolExcelBookOrder.Image = ((System.Drawing.Image)(resources.GetObject("ToolExcelBookOrder.Image")));
            this.ToolExcelBookOrder.Name = "ToolExcelBookOrder";
            this.ToolExcelBookOrder.Size = new System.Drawing.Size(73, 22);
            this.ToolExcelBookOrder.Text = "导出列表";
            this.ToolExcelBookOrder.Click += new EventHandler(this.ToolExcelBookOrder_Click);
            // 
            // FrmRptStockWareIn
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(886, 688);
            this.Controls.Add(this.splitContainer1);
            this.KeyPreview = true;
            this.Name = "FrmRptStockWareIn";
            this.Padding = new Padding(10);
            this.Text = "入库统计表";
            this.Load += new EventHandler(this.FrmRptStockWareIn_Load);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            this.splitContainer1.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            ((ISupportInitialize)(this.FlexGridReport)).EndInit();
            this.ToolOrderBar.ResumeLayout(false);
            this.ToolOrderBar.PerformLayout();
            this.ResumeLayout(false);
        }

    }
}
