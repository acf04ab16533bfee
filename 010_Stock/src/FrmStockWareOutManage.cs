/*
 * Searches stock-out bills by bill number, handler and an optional effective-date range, and lists
 * them in a grid. btnFind_Click resets the shared row list and the grid, shows a loading window
 * and starts a BackgroundWorker. DoWork fetches the records, builds one tab-separated row string
 * per record and advances the progress bar through Invoke. RunWorkerCompleted closes the window
 * and adds the rows to the grid. The selected row can then be opened for editing, printed or
 * exported to Excel.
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
    public class FrmStockWareOutManage : Form
    {

        /// <summary>
        /// A new window is created for each query. The worker updates it only through Invoke, and
        /// it is closed when the worker completes.
        /// </summary>
        private FrmLoading frmLoading; // 加载窗体对象
        /// <summary>
        /// Filled by DoWork and read by RunWorkerCompleted. It is replaced with an empty list
        /// before each query, so results from two queries never mix.
        /// </summary>
        private List<string> MyFindRows;

        private IContainer components;
        private SplitContainer splitContainer1;
        private GroupBox groupBox1;
        private GroupBox groupBox2;
        internal DateTimePicker DateDealSmall;
        internal DateTimePicker DateDealLarge;
        private TextBox TxtBillID;
        private Label label1;
        private Label label11;
        private Label label15;
        private Button btnFind;
        internal C1.Win.C1FlexGrid.C1FlexGrid FlexGridBill;
        private ToolStrip ToolOrderBar;
        private ToolStripButton ToolPrintBookOrder;
        private ToolStripButton ToolExcelBookOrder;
        internal BackgroundWorker backgroundWorker1;
        private ToolStripButton ToolEditBookOrder;
        private TextBox txtMaterialMan;

        /// <summary>
        /// 物品出库单实例
        /// </summary>
        private MELSALIN.BLL.StockWareOut MyBllStockWareOut = new MELSALIN.BLL.StockWareOut();

        public FrmStockWareOutManage()
        {
            InitializeComponent();
        }

        // 窗体加载事件
        private void FrmStockWareOutManage_Load(object sender, EventArgs e)
        {
            // Sets the lower bound to the first day of the current month. On the 17th, AddDays(1 -
            // 17) goes back 16 days to the 1st. Only the value is set, not the checkbox.
            DateDealSmall.Value = DateTime.Today.AddDays(1 - DateTime.Today.Day);
            btnFind_Click(sender, e);
        }

        //查询
        internal void btnFind_Click(object sender, EventArgs e)
        {
            // A click during a running query is ignored, because RunWorkerAsync throws while the
            // worker is busy.
            if (backgroundWorker1.IsBusy) return;
            
            MyFindRows = new List<string>();
            FlexGridBill.Rows.Count = 1;
            // Filter values sit in fixed positions: bill number, handler, lower date, upper date.
            // An unchecked date picker gives an empty string instead of a date.
            string[] str = new string[]{ 
            this.TxtBillID.Text.Trim(),                                    //单据编号
            this.txtMaterialMan.Text.Trim(),                               //经办人
            this.DateDealSmall.Checked ?DateDealSmall.Value.ToString("yyyy-MM-dd"):"",//生效日期
            this.DateDealLarge.Checked ?DateDealLarge.Value.ToString("yyyy-MM-dd"):""};
            // The window must be shown before the worker starts, because DoWork calls Invoke on
            // it. Refresh paints it at once.
            frmLoading = new FrmLoading();
            frmLoading.ShowProgressBar = true;
            frmLoading.progressBar1.Value = 0;
            frmLoading.Show();
            frmLoading.Refresh();
            backgroundWorker1.RunWorkerAsync(str);

        }

        private void backgroundWorker1_DoWork(object sender, DoWorkEventArgs e)
        {
            StringBuilder sbRow = new StringBuilder();
            IList<MELSALIN.Model.StockWareOut> listStockWareIn = MyBllStockWareOut.GetList((string[])e.Argument);
            // The maximum equals the record count, so one increment per record fills the bar when
            // every record is done.
            frmLoading.Invoke((MethodInvoker)delegate { frmLoading.progressBar1.Maximum = listStockWareIn.Count; });
            foreach (MELSALIN.Model.StockWareOut ModTab in listStockWareIn)
            {
                sbRow = new StringBuilder();
                // The leading tab leaves the grid's first column empty, so OrderID lands in column
                // 1, which the edit handler reads.
                sbRow.Append("\t" + ModTab.OrderID);
                sbRow.Append("\t" + ModTab.BillID);
                sbRow.Append("\t" + ModTab.SourceBillName);
                sbRow.Append("\t" + ModTab.MaterialDepartmentOut);
                sbRow.Append("\t" + ModTab.MaterialDate.ToString("yyyy-MM-dd"));
                sbRow.Append("\t" + ModTab.MaterialMan);
                sbRow.Append("\t" + ModTab.SendMaterialMan);
                sbRow.Append("\t" + ModTab.DealDate.ToString("yyyy-MM-dd"));
                sbRow.Append("\t" + ModTab.DealMan);
                sbRow.Append("\t" + ModTab.Remark);

                MyFindRows.Add(sbRow.ToString());
                frmLoading.Invoke((MethodInvoker)delegate { frmLoading.progressBar1.Value += 1; });
            }
        }

        private void backgroundWorker1_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            frmLoading.Close();
            // Runs on the UI thread, so rows are added to the grid here rather than in DoWork.
            foreach (string s in MyFindRows)
            {
                FlexGridBill.AddItem(s);
            }
        }

        /// <summary>
        /// Opens the editor only for a data row whose column 1 holds a value. It passes that
        /// OrderID with IsAdding false, so an existing bill is edited under the same MDI parent.
        /// </summary>
        private void ToolEditBookOrder_Click(object sender, EventArgs e)
        {
            // 1.判断用户选择的单据是否存在
            if (FlexGridBill.Rows.Count > 1 && FlexGridBill.Row > 0  && FlexGridBill.Rows[FlexGridBill.Row][1] != null )
            {
                // 2.如果单据存在,弹出单据编辑窗体
                FrmStockWareOut frmStockWareOut = new FrmStockWareOut();
                frmStockWareOut.IsAdding = false;
                frmStockWareOut.strOrderID = FlexGridBill.Rows[FlexGridBill.Row][1].ToString();
                frmStockWareOut.MdiParent = this.MdiParent;
                frmStockWareOut.Show();
            }
        }

        private void FlexGrid_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            // Selects the row under the pointer so that the edit handler uses it. A double-click
            // on the header gives row 0, which the handler rejects.
            FlexGridBill.Row = FlexGridBill.MouseRow;
            ToolEditBookOrder_Click(sender, new EventArgs());
        }

        // 打印列表
        private void ToolPrintBookOrder_Click(object sender, EventArgs e)
        {
            Global.PrintFlexGrid(FlexGridBill, Text);
        }


        // 导出Excel
        private void ToolExcelBookOrder_Click(object sender, EventArgs e)
        {
            // For export, the grid gets no fixed row or column, its empty first column is hidden
            // and the cursor is turned off. After saving, it is set to one fixed row and column
            // with a minimum row height of 26.
            this.FlexGridBill.Cols.Fixed = 0;
            this.FlexGridBill.Rows.Fixed = 0;
            this.FlexGridBill.Rows.MinSize = 30;
            this.FlexGridBill.Cols[0].Visible = false;
            this.FlexGridBill.ShowCursor = false;
            SaveFileDialog ExcelFile = new SaveFileDialog();
            ExcelFile.Filter = "Excel文件(*.xls)|*.xls";
            ExcelFile.FilterIndex = 0;
            ExcelFile.ShowDialog();
            // The grid is saved only when a file name was chosen; cancelling the dialog leaves the
            // name empty.
            if (ExcelFile.FileName != "")
            {
                FlexGridBill.SaveExcel(ExcelFile.FileName, Text, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells);
            }
            this.FlexGridBill.Cols.Fixed = 1;
            this.FlexGridBill.Rows.Fixed = 1;
            this.FlexGridBill.Rows.MinSize = 26;
            this.FlexGridBill.Cols[0].Visible = true;
            this.FlexGridBill.ShowCursor = true;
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
            ComponentResourceManager resources = new ComponentResourceManager(typeof(FrmStockWareOutManage));
            this.splitContainer1 = new SplitContainer();
            this.groupBox1 = new GroupBox();
            this.DateDealLarge = new DateTimePicker();
            this.DateDealSmall = new DateTimePicker();
            this.label1 = new Label();
            this.btnFind = new Button();
            this.label15 = new Label();
            this.txtMaterialMan = new TextBox();
            this.TxtBillID = new TextBox();
            this.label11 = new Label();
            this.groupBox2 = new GroupBox();
            this.FlexGridBill = new C1.Win.C1FlexGrid.C1FlexGrid();
            this.ToolOrderBar = new ToolStrip();
            this.ToolEditBookOrder = new ToolStripButton();
            this.ToolPrintBookOrder = new ToolStripButton();
            this.ToolExcelBookOrder = new ToolStripButton();
            this.backgroundWorker1 = new BackgroundWorker();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            ((ISupportInitialize)(this.FlexGridBill)).BeginInit();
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
            this.groupBox1.Controls.Add(this.DateDealLarge);
            this.groupBox1.Controls.Add(this.DateDealSmall);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.btnFind);
            this.groupBox1.Controls.Add(this.label15);
            this.groupBox1.Controls.Add(this.txtMaterialMan);
            this.groupBox1.Controls.Add(this.TxtBillID);
            this.groupBox1.Controls.Add(this.label11);
            this.groupBox1.Dock = DockStyle.Fill;
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(192, 668);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "查询条件";
            // 
            // DateDealLarge
            // 
            this.DateDealLarge.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.DateDealLarge.CustomFormat = "<= yyyy-MM-dd";
            this.DateDealLarge.Format = DateTimePickerFormat.Custom;
            this.DateDealLarge.Location = new System.Drawing.Point(69, 132);
            this.DateDealLarge.Name = "DateDealLarge";
            this.DateDealLarge.ShowCheckBox = true;
            this.DateDealLarge.Size = new System.Drawing.Size(112, 21);
            this.DateDealLarge.TabIndex = 14;
            // 
            // DateDealSmall
            // 
            this.DateDealSmall.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.DateDealSmall.CustomFormat = ">= yyyy-MM-dd";
            this.DateDealSmall.Format = DateTimePickerFormat.Custom;
            this.DateDealSmall.Location = new System.Drawing.Point(69, 102);
            this.DateDealSmall.Name = "DateDealSmall";
            this.DateDealSmall.ShowCheckBox = true;
            this.DateDealSmall.Size = new System.Drawing.Size(112, 21);
            this.DateDealSmall.TabIndex = 13;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(6, 105);
            this.label1.Margin = new Padding(3, 22, 3, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(59, 12);
            this.label1.TabIndex = 25;
            this.label1.Text = "生效日期:";
            // 
            // btnFind
            // 
            this.btnFind.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btnFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnFind.Location = new System.Drawing.Point(101, 175);
            this.btnFind.Name = "btnFind";
            this.btnFind.Size = new System.Drawing.Size(80, 23);
            this.btnFind.TabIndex = 3;
            this.btnFind.Text = "查 询(&F) ";
            this.btnFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnFind.UseVisualStyleBackColor = true;
            this.btnFind.Click += new EventHandler(this.btnFind_Click);
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.Location = new System.Drawing.Point(6, 31);
            this.label15.Margin = new Padding(3, 6, 3, 0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(59, 12);
            this.label15.TabIndex = 0;
            this.label15.Text = "单据编号:";
            // 
            // txtMaterialMan
            // 
            this.txtMaterialMan.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.txtMaterialMan.Location = new System.Drawing.Point(69, 66);
            this.txtMaterialMan.Margin = new Padding(3, 2, 3, 3);
            this.txtMaterialMan.Name = "txtMaterialMan";
            this.txtMaterialMan.Size = new System.Drawing.Size(112, 21);
            this.txtMaterialMan.TabIndex = 0;
            // 
            // TxtBillID
            // 
            this.TxtBillID.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.TxtBillID.Location = new System.Drawing.Point(69, 27);
            this.TxtBillID.Margin = new Padding(3, 2, 3, 3);
            this.TxtBillID.Name = "TxtBillID";
            this.TxtBillID.Size = new System.Drawing.Size(112, 21);
            this.TxtBillID.TabIndex = 0;
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(6, 69);
            this.label11.Margin = new Padding(3, 6, 3, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(59, 12);
            this.label11.TabIndex = 33;
            this.label11.Text = "经 办 人:";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.FlexGridBill);
            this.groupBox2.Controls.Add(this.ToolOrderBar);
            this.groupBox2.Dock = DockStyle.Fill;
            this.groupBox2.Location = new System.Drawing.Point(0, 0);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(670, 668);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "查询结果";
            // 
            // FlexGridBill
            // 
            this.FlexGridBill.AllowEditing = false;
            this.FlexGridBill.ColumnInfo = resources.GetString("FlexGridBill.ColumnInfo");
            this.FlexGridBill.Dock = DockStyle.Fill;
            this.FlexGridBill.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None;
            this.FlexGridBill.Font = new System.Drawing.Font("宋体", 10F);
            this.FlexGridBill.Location = new System.Drawing.Point(3, 42);
            this.FlexGridBill.Name = "FlexGridBill";
            this.FlexGridBill.Rows.Count = 1;
            this.FlexGridBill.Rows.DefaultSize = 20;
            this.FlexGridBill.Rows.MinSize = 25;
            this.FlexGridBill.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            this.FlexGridBill.ShowCursor = true;
            this.FlexGridBill.Size = new System.Drawing.Size(664, 623);
            this.FlexGridBill.StyleInfo = resources.GetString("FlexGridBill.StyleInfo");
            this.FlexGridBill.TabIndex = 2;
            this.FlexGridBill.MouseDoubleClick += new MouseEventHandler(this.FlexGrid_MouseDoubleClick);
            // 
            // ToolOrderBar
            // 
            this.ToolOrderBar.Items.AddRange(new ToolStripItem[] {
            this.ToolEditBookOrder,
            this.ToolPrintBookOrder,
            this.ToolExcelBookOrder});
            this.ToolOrderBar.Location = new System.Drawing.Point(3, 17);
            this.ToolOrderBar.Name = "ToolOrderBar";
            this.ToolOrderBar.RenderMode = ToolStripRenderMode.System;
            this.ToolOrderBar.Size = new System.Drawing.Size(664, 25);
            this.ToolOrderBar.TabIndex = 1;
            this.ToolOrderBar.Text = "ToolStrip2";
            // 
            // ToolEditBookOrder
            // 
            this.ToolEditBookOrder.Image = ((System.Drawing.Image)(resources.GetObject("ToolEditBookOrder.Image")));
            this.ToolEditBookOrder.Name = "ToolEditBookOrder";
            this.ToolEditBookOrder.Size = new System.Drawing.Size(73, 22);
            this.ToolEditBookOrder.Text = "修改单据";
            this.ToolEditBookOrder.Click += new EventHandler(this.ToolEditBookOrder_Click);
            // 
            // ToolPrintBookOrder
            // 
            this.ToolPrintBookOrder.Image = ((System.Drawing.Image)(resources.GetObject("ToolPrintBookOrder.Image")));
            this.ToolPrintBookOrder.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.ToolPrintBookOrder.Name = "ToolPrintBookOrder";
            this.ToolPrintBookOrder.Size = new System.Drawing.Size(73, 22);
            this.ToolPrintBookOrder.Text = "打印列表";
            this.ToolPrintBookOrder.Click += new EventHandler(this.ToolPrintBookOrder_Click);
            // 
            // ToolExcelBookOrder
            // 
            this.ToolExcelBookOrder.Image = ((System.Drawing.Image)(resources.GetObject("ToolExcelBookOrder.Image")));
            this.ToolExcelBookOrder.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.ToolExcelBookOrder.Name = "ToolExcelBookOrder";
            this.ToolExcelBookOrder.Size = new System.Drawing.Size(73, 22);
            this.ToolExcelBookOrder.Text = "导出列表";
            this.ToolExcelBookOrder.Click += new EventHandler(this.ToolExcelBookOrder_Click);
            // 
            // backgroundWorker1
            // 
            this.backgroundWorker1.DoWork += new DoWorkEventHandler(this.backgroundWorker1_DoWork);
            this.backgroundWorker1.RunWorkerCompleted += new RunWorkerCompletedEventHandler(this.backgroundWorker1_RunWorkerCompleted);
            // 
            // FrmStockWareOutManage
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(886, 688);
            this.Controls.Add(this.splitContainer1);
            this.KeyPreview = true;
            this.Name = "FrmStockWareOutManage";
            this.Padding = new Padding(10);
            this.Text = "物品出库单管理";
            this.Load += new EventHandler(this.FrmStockWareOutManage_Load);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            this.splitContainer1.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            ((ISupportInitialize)(this.FlexGridBill)).EndInit();
            this.ToolOrderBar.ResumeLayout(false);
            this.ToolOrderBar.PerformLayout();
            this.ResumeLayout(false);
        }

    }
}
