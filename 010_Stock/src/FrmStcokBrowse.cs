/*
 * Lists stock wares filtered by four text boxes, and lets the user print, export or delete
 * entries. btnFind_Click also runs on load. It passes the trimmed filter texts as a four-element
 * array to the StockWare business object's GetList and writes one grid row per returned model.
 * Delete reads the ID from column 1 of the selected row and reloads that ware. It removes the ware
 * only when its stock count is zero and the user confirms.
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
    public class FrmStcokBrowse : Form
    {
        private IContainer components;
        private SplitContainer splitContainer1;
        private GroupBox groupBox1;
        private GroupBox groupBox2;
        internal TextBox TxtWareID;
        internal TextBox TxtWareName;
        internal TextBox TxtMaterial;
        internal TextBox TxtSpec;
        private Label label1;
        private Label label2;
        private Label label3;
        private Label label4;
        private Button btnFind;
        internal C1.Win.C1FlexGrid.C1FlexGrid FlexGridStock;
        private ToolStrip ToolOrderBar;
        private ToolStripButton ToolDeleteWare;
        private ToolStripButton ToolPrintBookOrder;
        private ToolStripButton ToolExcelBookOrder;

        /// <summary>
        /// 库存物品实例
        /// </summary>
        private MELSALIN.BLL.StockWare MyBllStockWare = new MELSALIN.BLL.StockWare();

        public FrmStcokBrowse()
        {
            InitializeComponent();
        }

        // 窗体加载事件
        private void FrmStcokBrowse_Load(object sender, EventArgs e)
        {
            btnFind_Click(sender, e);
        }

        //查询
        internal void btnFind_Click(object sender, EventArgs e)
        {
            // Drops every data row but the header before refilling.
            FlexGridStock.Rows.Count = 1;
            // The position of each filter in the array matters; FrmStockWareCheck passes the same
            // four-slot shape with only the name slot filled.
            string[] str = new string[]{
            this.TxtWareID.Text.Trim(),                                    //物品编号
            this.TxtWareName.Text.Trim(),                                  //物品名称
            this.TxtMaterial.Text.Trim(),                                  //牌号
            this.TxtSpec.Text.Trim()};                                     //规格
            // The leading tab leaves column 0 empty so values start at column 1. Count uses "0.##"
            // (5.50 shows 5.5), while price always shows two decimals (5.5 shows 5.50).
            foreach (MELSALIN.Model.StockWare ModTab in MyBllStockWare.GetList(str))
            {
                // 列:ID(隐藏),物品编号,名称,单位,牌号,规格,库存数量,当前单价
                FlexGridStock.AddItem("\t" + ModTab.ID + "\t" + ModTab.WareID + "\t" + ModTab.WareName + "\t" + ModTab.Unit
                    + "\t" + ModTab.Material + "\t" + ModTab.Spec + "\t" + ModTab.ACount.ToString("0.##")
                    + "\t" + ModTab.Price.ToString("0.00"));
            }
        }

        // 删除库存数量为零的物品
        private void ToolDeleteWare_Click(object sender, EventArgs e)
        {
            // Requires at least one data row, a selected data row (row 0 is the header) and a
            // value in the ID column.
            if (FlexGridStock.Rows.Count > 1 && FlexGridStock.Row > 0 && FlexGridStock.Rows[FlexGridStock.Row][1] != null)
            {
                // The ware is fetched again by ID, so the zero-count test uses the stored count
                // rather than the figure shown in the grid; a ware that is not found ends the
                // click without a message.
                MELSALIN.Model.StockWare mox = MyBllStockWare.GetModel(FlexGridStock.Rows[FlexGridStock.Row][1].ToString());
                if (mox == null) return;
                if (mox.ACount != 0)
                {
                    MessageBox.Show("该物品库存数量不为零,不能删除!", "提示", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }
                if (MessageBox.Show("确定删除物品[" + mox.WareName + "]吗?", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                {
                    // Only the selected grid row is removed; the query is not rerun, so the other
                    // rows and the filter boxes stay as they are.
                    MyBllStockWare.Delete(mox.ID);
                    FlexGridStock.Rows.Remove(FlexGridStock.Row);
                }
            }
        }

        // 打印列表
        private void ToolPrintBookOrder_Click(object sender, EventArgs e)
        {
            Global.PrintFlexGrid(FlexGridStock, Text);
        }

        // 导出Excel
        private void ToolExcelBookOrder_Click(object sender, EventArgs e)
        {
            SaveFileDialog ExcelFile = new SaveFileDialog();
            ExcelFile.Filter = "Excel文件(*.xls)|*.xls";
            ExcelFile.FilterIndex = 0;
            ExcelFile.ShowDialog();
            // Exports only when a file name was chosen, with the header row included and the form
            // caption as sheet name.
            if (ExcelFile.FileName != "")
            {
                FlexGridStock.SaveExcel(ExcelFile.FileName, Text, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells);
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
            ComponentResourceManager resources = new ComponentResourceManager(typeof(FrmStcokBrowse));
            this.splitContainer1 = new SplitContainer();
            this.groupBox1 = new GroupBox();
            this.label1 = new Label();
            this.TxtWareID = new TextBox();
            this.label2 = new Label();
            this.TxtWareName = new TextBox();
            this.label3 = new Label();
            this.TxtMaterial = new TextBox();
            this.label4 = new Label();
            this.TxtSpec = new TextBox();
            this.btnFind = new Button();
            this.groupBox2 = new GroupBox();
            this.FlexGridStock = new C1.Win.C1FlexGrid.C1FlexGrid();
            this.ToolOrderBar = new ToolStrip();
            this.ToolDeleteWare = new ToolStripButton();
            this.ToolPrintBookOrder = new ToolStripButton();
            this.ToolExcelBookOrder = new ToolStripButton();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            ((ISupportInitialize)(this.FlexGridStock)).BeginInit();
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
            this.groupBox1.Controls.Add(this.TxtWareID);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.TxtWareName);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.TxtMaterial);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.TxtSpec);
            this.groupBox1.Controls.Add(this.btnFind);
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
            this.label1.Text = "物品编号:";
            // 
            // TxtWareID
            // 
            this.TxtWareID.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.TxtWareID.Location = new System.Drawing.Point(69, 27);
            this.TxtWareID.Name = "TxtWareID";
            this.TxtWareID.Size = new System.Drawing.Size(112, 21);
            this.TxtWareID.TabIndex = 0;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(6, 69);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(59, 12);
            this.label2.Text = "物品名称:";
            // 
            // TxtWareName
            // 
            this.TxtWareName.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.TxtWareName.Location = new System.Drawing.Point(69, 66);
            this.TxtWareName.Name = "TxtWareName";
            this.TxtWareName.Size = new System.Drawing.Size(112, 21);
            this.TxtWareName.TabIndex = 1;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(6, 107);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(59, 12);
            this.label3.Text = "牌    号:";
            // 
            // TxtMaterial
            // 
            this.TxtMaterial.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.TxtMaterial.Location = new System.Drawing.Point(69, 104);
            this.TxtMaterial.Name = "TxtMaterial";
            this.TxtMaterial.Size = new System.Drawing.Size(112, 21);
            this.TxtMaterial.TabIndex = 2;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(6, 145);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(59, 12);
            this.label4.Text = "规    格:";
            // 
            // TxtSpec
            // 
            this.TxtSpec.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.TxtSpec.Location = new System.Drawing.Point(69, 142);
            this.TxtSpec.Name = "TxtSpec";
            this.TxtSpec.Size = new System.Drawing.Size(112, 21);
            this.TxtSpec.TabIndex = 3;
            // 
            // btnFind
            // 
            this.btnFind.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btnFind.Location = new System.Drawing.Point(101, 182);
            this.btnFind.Name = "btnFind";
            this.btnFind.Size = new System.Drawing.Size(80, 23);
            this.btnFind.TabIndex = 4;
            this.btnFind.Text = "查 询(&F) ";
            this.btnFind.UseVisualStyleBackColor = true;
            this.btnFind.Click += new EventHandler(this.btnFind_Click);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.FlexGridStock);
            this.groupBox2.Controls.Add(this.ToolOrderBar);
            this.groupBox2.Dock = DockStyle.Fill;
            this.groupBox2.Location = new System.Drawing.Point(0, 0);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(670, 668);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "库存物品";
            // 
            // FlexGridStock
            // 
            this.FlexGridStock.AllowEditing = false;
            this.FlexGridStock.ColumnInfo = resources.GetString("FlexGridStock.ColumnInfo");
            this.FlexGridStock.Dock = DockStyle.Fill;
            this.FlexGridStock.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None;
            this.FlexGridStock.Font = new System.Drawing.Font("宋体", 10F);
            this.FlexGridStock.Location = new System.Drawing.Point(3, 42);
            this.FlexGridStock.Name = "FlexGridStock";
            this.FlexGridStock.Rows.Count = 1;
            this.FlexGridStock.Rows.DefaultSize = 20;
            this.FlexGridStock.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            this.FlexGridStock.ShowCursor = true;
            this.FlexGridStock.Size = new System.Drawing.Size(664, 623);
            this.FlexGridStock.StyleInfo = resources.GetString("FlexGridStock.StyleInfo");
            this.FlexGridStock.TabIndex = 2;
            // 
            // ToolOrderBar
            // 
            this.ToolOrderBar.Items.AddRange(new ToolStripItem[] {
            this.ToolDeleteWare,
            this.ToolPrintBookOrder,
            this.ToolExcelBookOrder});
            this.ToolOrderBar.Location = new System.Drawing.Point(3, 17);
            this.ToolOrderBar.Name = "ToolOrderBar";
            this.ToolOrderBar.RenderMode = ToolStripRenderMode.System;
            this.ToolOrderBar.Size = new System.Drawing.Size(664, 25);
            this.ToolOrderBar.TabIndex = 1;
            this.ToolOrderBar.Text = "ToolStrip2";
            // 
            // ToolDeleteWare
            // 
            this.ToolDeleteWare.Image = ((System.Drawing.Image)(resources.GetObject("ToolDeleteWare.Image")));
            this.ToolDeleteWare.Name = "ToolDeleteWare";
            this.ToolDeleteWare.Size = new System.Drawing.Size(73, 22);
            this.ToolDeleteWare.Text = "删除物品";
            this.ToolDeleteWare.Click += new EventHandler(this.ToolDeleteWare_Click);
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
            // FrmStcokBrowse
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(886, 688);
            this.Controls.Add(this.splitContainer1);
            this.KeyPreview = true;
            this.Name = "FrmStcokBrowse";
            this.Padding = new Padding(10);
            this.Text = "库存浏览";
            this.Load += new EventHandler(this.FrmStcokBrowse_Load);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            this.splitContainer1.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            ((ISupportInitialize)(this.FlexGridStock)).EndInit();
            this.ToolOrderBar.ResumeLayout(false);
            this.ToolOrderBar.PerformLayout();
            this.ResumeLayout(false);
        }

    }
}
