/*
 * Lets the user create or edit a stock-in order. The left grid lists wares either from stock
 * records or from the full ware list, and a double-click copies one into the detail grid on the
 * right. On save, the header fields and detail rows become model objects, which go to the
 * business-layer StockWareIn for Add or Update. IsAdding and strOrderID are the shared state: they
 * must be set before the form loads, and Load either blanks a new order or fills an existing one.
 * After a successful save the form switches to edit mode with the saved OrderID, so a second save
 * updates instead of adding. Printing builds the same models from the screen without saving.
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
    public class FrmStockWareIn : Form
    {
        /// <summary>
        /// 是否新增单据(否则为修改 strOrderID 指定的单据)
        /// </summary>
        public bool IsAdding = true;
        /// <summary>
        /// 修改的入库单ID
        /// </summary>
        public string strOrderID = "";

        private IContainer components;
        private SplitContainer splitContainer1;
        private GroupBox groupBox1;
        private GroupBox groupBox2;
        private Panel panelHead;
        internal RadioButton RadioStock;
        internal RadioButton RadioWare;
        internal TextBox TxtFindWare;
        private Button btnFindWare;
        /// <summary>
        /// Row 0 is the header row. Each AddItem string starts with a tab, so data starts at column
        /// 1: ID, name, unit, material, spec, price.
        /// </summary>
        internal C1.Win.C1FlexGrid.C1FlexGrid FlexGridWare;
        /// <summary>
        /// Detail columns are read back by position in GetOrderDetail (1 ware ID to 11 remark).
        /// FillOrder, the double-click handler and GetOrderDetail must all keep the same column
        /// order.
        /// </summary>
        internal C1.Win.C1FlexGrid.C1FlexGrid FlexGridDetail;
        private ToolStrip ToolOrderBar;
        private ToolStripButton ToolNewOrder;
        private ToolStripButton ToolSaveOrder;
        private ToolStripButton ToolDeleteRow;
        private ToolStripButton ToolPrintOrder;
        private Label label1;
        private Label label2;
        private Label label3;
        private Label label4;
        private Label label5;
        private Label label6;
        private Label label7;
        private Label label8;
        private Label label9;
        internal TextBox TxtBillID;
        internal TextBox TxtSourceBillName;
        internal TextBox TxtSoruceBillID;
        internal TextBox TxtProduceDepartment;
        internal DateTimePicker DateCheck;
        internal TextBox TxtCheckMan;
        internal DateTimePicker DateDeal;
        internal TextBox TxtDealMan;
        internal TextBox TxtRemark;

        /// <summary>
        /// 物品入库单实例
        /// </summary>
        private MELSALIN.BLL.StockWareIn MyBllStockWareIn = new MELSALIN.BLL.StockWareIn();

        public FrmStockWareIn()
        {
            InitializeComponent();
        }

        // 窗体加载事件
        private void FrmStockWareIn_Load(object sender, EventArgs e)
        {
            // The header and details are filled first. The ware list is then queried directly with
            // the default choice, since RadioStock starts checked.
            if (IsAdding)
            {
                NewOrder();
            }
            else
            {
                FillOrder();
            }
            btnFindWare_Click(sender, e);
        }

        // 新建单据
        private void NewOrder()
        {
            // Clearing the edit state makes the next save call Add rather than Update.
            IsAdding = true;
            strOrderID = "";
            // The bill number is only generated here; the designer sets TxtBillID to read-only.
            TxtBillID.Text = MyBllStockWareIn.GetMaxBillId();
            TxtSourceBillName.Text = "";
            TxtSoruceBillID.Text = "";
            TxtProduceDepartment.Text = "";
            DateCheck.Value = DateTime.Today;
            TxtCheckMan.Text = "";
            DateDeal.Value = DateTime.Today;
            TxtDealMan.Text = "";
            TxtRemark.Text = "";
            // Setting the row count to 1 keeps only the header row, which empties the details.
            FlexGridDetail.Rows.Count = 1;
        }

        // 显示要修改的单据
        private void FillOrder()
        {
            MELSALIN.Model.StockWareIn model = MyBllStockWareIn.GetModel(strOrderID);
            // If no order is found, the fields keep their designer defaults while IsAdding stays
            // false, so a save would still call Update with strOrderID.
            if (model == null) return;
            TxtBillID.Text = model.BillID;
            TxtSourceBillName.Text = model.SourceBillName;
            TxtSoruceBillID.Text = model.SoruceBillID;
            TxtProduceDepartment.Text = model.ProduceDepartment;
            DateCheck.Value = model.CheckDate;
            TxtCheckMan.Text = model.CheckMan;
            DateDeal.Value = model.DealDate;
            TxtDealMan.Text = model.DealMan;
            TxtRemark.Text = model.Remark;
            FlexGridDetail.Rows.Count = 1;
            // Quantities use "0.##", so 2.50 shows as 2.5 and 3.00 as 3, while the unit price
            // keeps two decimals.
            foreach (MELSALIN.Model.StockWareInDetail ModDetail in new MELSALIN.BLL.StockWareInDetail().GetList(strOrderID))
            {
                // 列:物品编号,名称,单位,牌号,规格,设备,数量,每件数量,每件重量,单价,备注
                FlexGridDetail.AddItem("\t" + ModDetail.WareID + "\t" + ModDetail.WareName + "\t" + ModDetail.Unit
                    + "\t" + ModDetail.Material + "\t" + ModDetail.Spec + "\t" + ModDetail.Equipment
                    + "\t" + ModDetail.SumCount.ToString("0.##") + "\t" + ModDetail.EveryCount.ToString("0.##")
                    + "\t" + ModDetail.EveryWeight.ToString("0.##") + "\t" + ModDetail.EveryPrice.ToString("0.00")
                    + "\t" + ModDetail.Remark);
            }
        }

        // 查询可选物品:库存物品或物品列表
        private void btnFindWare_Click(object sender, EventArgs e)
        {
            string strName = TxtFindWare.Text.Trim();
            // Setting the row count to 1 clears earlier results before each query.
            FlexGridWare.Rows.Count = 1;
            if (RadioStock.Checked)
            {
                // The trimmed search text goes in the second of four filter slots; the other slots
                // are left empty.
                foreach (MELSALIN.Model.StockWare ModWare in new MELSALIN.BLL.StockWare().GetList(new string[] { "", strName, "", "" }))
                {
                    FlexGridWare.AddItem("\t" + ModWare.WareID + "\t" + ModWare.WareName + "\t" + ModWare.Unit
                        + "\t" + ModWare.Material + "\t" + ModWare.Spec + "\t" + ModWare.Price.ToString("0.00"));
                }
            }
            else
            {
                // Every ware is loaded and then filtered in memory by name.
                foreach (DataRow dr in new MELSALIN.BLL.Ware().GetAllList().Tables[0].Rows)
                {
                    // An empty search keeps every row. Otherwise a row is kept only if its name
                    // contains the text, a case-sensitive match.
                    if (strName != "" && dr["WareName"].ToString().IndexOf(strName) < 0) continue;
                    FlexGridWare.AddItem("\t" + dr["WareID"].ToString().Trim() + "\t" + dr["WareName"].ToString().Trim()
                        + "\t" + dr["Unit"].ToString().Trim() + "\t" + dr["Material"].ToString().Trim()
                        + "\t" + dr["Spec"].ToString().Trim() + "\t" + Convert.ToDecimal(dr["Price"]).ToString("0.00"));
                }
            }
        }

        /// <summary>
        /// CheckedChanged fires when RadioStock is both checked and unchecked, so switching either
        /// radio button refreshes the list without a handler on RadioWare.
        /// </summary>
        private void RadioStock_CheckedChanged(object sender, EventArgs e)
        {
            btnFindWare_Click(sender, e);
        }

        // 双击可选物品,添加到入库明细
        private void FlexGridWare_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            int r = FlexGridWare.MouseRow;
            // MouseRow is 0 on the header and negative outside the cells; both are ignored.
            if (r < 1) return;
            // Columns 1–5 are copied and equipment is left empty. The defaults are total count 1,
            // count per piece 1 and weight per piece 0, with the price taken from column 6. For
            // example, a ware priced 12.50 is added as quantity 1 at 12.50.
            FlexGridDetail.AddItem("\t" + FlexGridWare[r, 1] + "\t" + FlexGridWare[r, 2] + "\t" + FlexGridWare[r, 3]
                + "\t" + FlexGridWare[r, 4] + "\t" + FlexGridWare[r, 5] + "\t\t1\t1\t0\t" + FlexGridWare[r, 6] + "\t");
            // The cursor moves to the new row so it is selected for editing or deleting.
            FlexGridDetail.Row = FlexGridDetail.Rows.Count - 1;
        }

        // 单击可编辑列时开始编辑
        private void FlexGridDetail_MouseUp(object sender, MouseEventArgs e)
        {
            // Editing starts on a single click, but only in data rows past the spec column whose
            // column allows editing.
            if (FlexGridDetail.MouseRow > 0 && FlexGridDetail.MouseCol > 5 && FlexGridDetail.Cols[FlexGridDetail.MouseCol].AllowEditing)
            {
                FlexGridDetail.Col = FlexGridDetail.MouseCol;
                FlexGridDetail.StartEditing();
            }
        }

        private void ToolNewOrder_Click(object sender, EventArgs e)
        {
            NewOrder();
        }

        private void ToolDeleteRow_Click(object sender, EventArgs e)
        {
            // Row 0 is the header and Row is negative when nothing is selected, so neither case
            // removes anything.
            if (FlexGridDetail.Row > 0)
            {
                FlexGridDetail.Rows.Remove(FlexGridDetail.Row);
            }
        }

        private void ToolSaveOrder_Click(object sender, EventArgs e)
        {
            try
            {
                // If Add or Update returns false, no message is shown; only exceptions from the
                // save reach the error box.
                if (SaveOrder())
                {
                    MessageBox.Show("入库单保存成功!", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("保存失败:" + ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// 保存入库单,库存数量随之增加
        /// </summary>
        internal bool SaveOrder()
        {
            // Committing a cell still being edited makes sure its typed value is read below.
            FlexGridDetail.FinishEditing();
            // A count below 2 means only the header row exists.
            if (FlexGridDetail.Rows.Count < 2)
            {
                MessageBox.Show("请添加入库物品!", "提示", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            MELSALIN.Model.StockWareIn model = GetOrder();
            // Each detail row gets the same OrderID as the header.
            List<MELSALIN.Model.StockWareInDetail> list = GetOrderDetail(model.OrderID);
            bool blnSaved = IsAdding ? MyBllStockWareIn.Add(model, list) : MyBllStockWareIn.Update(model, list);
            if (blnSaved)
            {
                // Switching to edit mode with the saved ID stops a repeated save from adding a
                // duplicate order.
                IsAdding = false;
                strOrderID = model.OrderID;
            }
            return blnSaved;
        }

        // 单据表头
        private MELSALIN.Model.StockWareIn GetOrder()
        {
            // For a new order, GetMaxId is called each time this runs, including when printing.
            // The dates are cut to the day with Date.
            return new MELSALIN.Model.StockWareIn
            {
                OrderID = IsAdding ? MyBllStockWareIn.GetMaxId() : strOrderID,
                BillID = TxtBillID.Text.Trim(),
                SourceBillName = TxtSourceBillName.Text.Trim(),
                SoruceBillID = TxtSoruceBillID.Text.Trim(),
                ProduceDepartment = TxtProduceDepartment.Text.Trim(),
                CheckDate = DateCheck.Value.Date,
                CheckMan = TxtCheckMan.Text.Trim(),
                DealDate = DateDeal.Value.Date,
                DealMan = TxtDealMan.Text.Trim(),
                Remark = TxtRemark.Text.Trim()
            };
        }

        // 单据明细
        private List<MELSALIN.Model.StockWareInDetail> GetOrderDetail(string OrderID)
        {
            List<MELSALIN.Model.StockWareInDetail> list = new List<MELSALIN.Model.StockWareInDetail>();
            // The loop starts at 1 to skip the header row.
            for (int r = 1; r < FlexGridDetail.Rows.Count; r++)
            {
                list.Add(new MELSALIN.Model.StockWareInDetail
                {
                    ID = "",
                    OrderID = OrderID,
                    WareID = Cell(r, 1),
                    WareName = Cell(r, 2),
                    Unit = Cell(r, 3),
                    Material = Cell(r, 4),
                    Spec = Cell(r, 5),
                    Equipment = Cell(r, 6),
                    SumCount = Number(r, 7),
                    EveryCount = Number(r, 8),
                    EveryWeight = Number(r, 9),
                    EveryPrice = Number(r, 10),
                    Remark = Cell(r, 11)
                });
            }
            return list;
        }

        private string Cell(int r, int c)
        {
            // An empty cell becomes "" instead of null.
            return FlexGridDetail[r, c] == null ? "" : FlexGridDetail[r, c].ToString().Trim();
        }

        private decimal Number(int r, int c)
        {
            decimal d;
            // A failed parse leaves d at 0, so an empty cell or "abc" is saved as 0. Parsing uses
            // the current culture.
            decimal.TryParse(Cell(r, c), out d);
            return d;
        }

        // 打印单据
        private void ToolPrintOrder_Click(object sender, EventArgs e)
        {
            // The printout reflects the current screen, including unsaved edits.
            MELSALIN.Model.StockWareIn model = GetOrder();
            new FrmPrintPreview(new RptStokcWareIn(model, GetOrderDetail(model.OrderID))).Show();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The grid column layouts come from the ColumnInfo resource strings. This method also
        /// wires Load, the radio button, the search button, both grids and the toolbar to the
        /// handlers above.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(FrmStockWareIn));
            this.splitContainer1 = new SplitContainer();
            this.groupBox1 = new GroupBox();
            this.FlexGridWare = new C1.Win.C1FlexGrid.C1FlexGrid();
            this.btnFindWare = new Button();
            this.TxtFindWare = new TextBox();
            this.RadioWare = new RadioButton();
            this.RadioStock = new RadioButton();
            this.groupBox2 = new GroupBox();
            this.FlexGridDetail = new C1.Win.C1FlexGrid.C1FlexGrid();
            this.ToolOrderBar = new ToolStrip();
            this.ToolNewOrder = new ToolStripButton();
            this.ToolSaveOrder = new ToolStripButton();
            this.ToolDeleteRow = new ToolStripButton();
            this.ToolPrintOrder = new ToolStripButton();
            this.panelHead = new Panel();
            this.label1 = new Label();
            this.label2 = new Label();
            this.label3 = new Label();
            this.label4 = new Label();
            this.label5 = new Label();
            this.label6 = new Label();
            this.label7 = new Label();
            this.label8 = new Label();
            this.label9 = new Label();
            this.TxtBillID = new TextBox();
            this.TxtSourceBillName = new TextBox();
            this.TxtSoruceBillID = new TextBox();
            this.TxtProduceDepartment = new TextBox();
            this.DateCheck = new DateTimePicker();
            this.TxtCheckMan = new TextBox();
            this.DateDeal = new DateTimePicker();
            this.TxtDealMan = new TextBox();
            this.TxtRemark = new TextBox();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.panelHead.SuspendLayout();
            ((ISupportInitialize)(this.FlexGridWare)).BeginInit();
            ((ISupportInitialize)(this.FlexGridDetail)).BeginInit();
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
            this.splitContainer1.SplitterDistance = 260;
            this.splitContainer1.TabIndex = 0;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.FlexGridWare);
            this.groupBox1.Controls.Add(this.btnFindWare);
            this.groupBox1.Controls.Add(this.TxtFindWare);
            this.groupBox1.Controls.Add(this.RadioWare);
            this.groupBox1.Controls.Add(this.RadioStock);
            this.groupBox1.Dock = DockStyle.Fill;
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(260, 668);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "选择物品(双击添加)";
            // 
            // RadioStock
            // 
            this.RadioStock.AutoSize = true;
            this.RadioStock.Checked = true;
            this.RadioStock.Location = new System.Drawing.Point(8, 22);
            this.RadioStock.Name = "RadioStock";
            this.RadioStock.Size = new System.Drawing.Size(71, 16);
            this.RadioStock.TabIndex = 0;
            this.RadioStock.TabStop = true;
            this.RadioStock.Text = "库存物品";
            this.RadioStock.CheckedChanged += new EventHandler(this.RadioStock_CheckedChanged);
            // 
            // RadioWare
            // 
            this.RadioWare.AutoSize = true;
            this.RadioWare.Location = new System.Drawing.Point(100, 22);
            this.RadioWare.Name = "RadioWare";
            this.RadioWare.Size = new System.Drawing.Size(71, 16);
            this.RadioWare.TabIndex = 1;
            this.RadioWare.Text = "物品列表";
            // 
            // TxtFindWare
            // 
            this.TxtFindWare.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.TxtFindWare.Location = new System.Drawing.Point(8, 46);
            this.TxtFindWare.Name = "TxtFindWare";
            this.TxtFindWare.Size = new System.Drawing.Size(160, 21);
            this.TxtFindWare.TabIndex = 2;
            // 
            // btnFindWare
            // 
            this.btnFindWare.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btnFindWare.Location = new System.Drawing.Point(174, 45);
            this.btnFindWare.Name = "btnFindWare";
            this.btnFindWare.Size = new System.Drawing.Size(80, 23);
            this.btnFindWare.TabIndex = 3;
            this.btnFindWare.Text = "查 询(&F) ";
            this.btnFindWare.UseVisualStyleBackColor = true;
            this.btnFindWare.Click += new EventHandler(this.btnFindWare_Click);
            // 
            // FlexGridWare
            // 
            this.FlexGridWare.AllowEditing = false;
            this.FlexGridWare.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.FlexGridWare.ColumnInfo = resources.GetString("FlexGridWare.ColumnInfo");
            this.FlexGridWare.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None;
            this.FlexGridWare.Location = new System.Drawing.Point(3, 76);
            this.FlexGridWare.Name = "FlexGridWare";
            this.FlexGridWare.Rows.Count = 1;
            this.FlexGridWare.Rows.DefaultSize = 20;
            this.FlexGridWare.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            this.FlexGridWare.ShowCursor = true;
            this.FlexGridWare.Size = new System.Drawing.Size(254, 589);
            this.FlexGridWare.StyleInfo = resources.GetString("FlexGridWare.StyleInfo");
            this.FlexGridWare.TabIndex = 4;
            this.FlexGridWare.MouseDoubleClick += new MouseEventHandler(this.FlexGridWare_MouseDoubleClick);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.FlexGridDetail);
            this.groupBox2.Controls.Add(this.ToolOrderBar);
            this.groupBox2.Controls.Add(this.panelHead);
            this.groupBox2.Dock = DockStyle.Fill;
            this.groupBox2.Location = new System.Drawing.Point(0, 0);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(602, 668);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "入库单";
            // 
            // panelHead
            // 
            this.panelHead.Controls.Add(this.label1);
            this.panelHead.Controls.Add(this.TxtBillID);
            this.panelHead.Controls.Add(this.label2);
            this.panelHead.Controls.Add(this.TxtSourceBillName);
            this.panelHead.Controls.Add(this.label3);
            this.panelHead.Controls.Add(this.TxtSoruceBillID);
            this.panelHead.Controls.Add(this.label4);
            this.panelHead.Controls.Add(this.TxtProduceDepartment);
            this.panelHead.Controls.Add(this.label5);
            this.panelHead.Controls.Add(this.DateCheck);
            this.panelHead.Controls.Add(this.label6);
            this.panelHead.Controls.Add(this.TxtCheckMan);
            this.panelHead.Controls.Add(this.label7);
            this.panelHead.Controls.Add(this.DateDeal);
            this.panelHead.Controls.Add(this.label8);
            this.panelHead.Controls.Add(this.TxtDealMan);
            this.panelHead.Controls.Add(this.label9);
            this.panelHead.Controls.Add(this.TxtRemark);
            this.panelHead.Dock = DockStyle.Top;
            this.panelHead.Location = new System.Drawing.Point(3, 17);
            this.panelHead.Name = "panelHead";
            this.panelHead.Size = new System.Drawing.Size(596, 96);
            this.panelHead.TabIndex = 0;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(6, 11);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(59, 12);
            this.label1.Text = "单据编号:";
            // 
            // TxtBillID
            // 
            this.TxtBillID.Location = new System.Drawing.Point(69, 7);
            this.TxtBillID.Name = "TxtBillID";
            this.TxtBillID.ReadOnly = true;
            this.TxtBillID.Size = new System.Drawing.Size(120, 21);
            this.TxtBillID.TabIndex = 0;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(200, 11);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(59, 12);
            this.label2.Text = "来源单据:";
            // 
            // TxtSourceBillName
            // 
            this.TxtSourceBillName.Location = new System.Drawing.Point(263, 7);
            this.TxtSourceBillName.Name = "TxtSourceBillName";
            this.TxtSourceBillName.Size = new System.Drawing.Size(120, 21);
            this.TxtSourceBillName.TabIndex = 1;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(394, 11);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(59, 12);
            this.label3.Text = "来源单号:";
            // 
            // TxtSoruceBillID
            // 
            this.TxtSoruceBillID.Location = new System.Drawing.Point(457, 7);
            this.TxtSoruceBillID.Name = "TxtSoruceBillID";
            this.TxtSoruceBillID.Size = new System.Drawing.Size(120, 21);
            this.TxtSoruceBillID.TabIndex = 2;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(6, 40);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(59, 12);
            this.label4.Text = "生产部门:";
            // 
            // TxtProduceDepartment
            // 
            this.TxtProduceDepartment.Location = new System.Drawing.Point(69, 36);
            this.TxtProduceDepartment.Name = "TxtProduceDepartment";
            this.TxtProduceDepartment.Size = new System.Drawing.Size(120, 21);
            this.TxtProduceDepartment.TabIndex = 3;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(200, 40);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(59, 12);
            this.label5.Text = "交验日期:";
            // 
            // DateCheck
            // 
            this.DateCheck.CustomFormat = "yyyy-MM-dd";
            this.DateCheck.Format = DateTimePickerFormat.Custom;
            this.DateCheck.Location = new System.Drawing.Point(263, 36);
            this.DateCheck.Name = "DateCheck";
            this.DateCheck.Size = new System.Drawing.Size(120, 21);
            this.DateCheck.TabIndex = 4;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(394, 40);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(59, 12);
            this.label6.Text = "交 验 人:";
            // 
            // TxtCheckMan
            // 
            this.TxtCheckMan.Location = new System.Drawing.Point(457, 36);
            this.TxtCheckMan.Name = "TxtCheckMan";
            this.TxtCheckMan.Size = new System.Drawing.Size(120, 21);
            this.TxtCheckMan.TabIndex = 5;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(6, 69);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(59, 12);
            this.label7.Text = "制单日期:";
            // 
            // DateDeal
            // 
            this.DateDeal.CustomFormat = "yyyy-MM-dd";
            this.DateDeal.Format = DateTimePickerFormat.Custom;
            this.DateDeal.Location = new System.Drawing.Point(69, 65);
            this.DateDeal.Name = "DateDeal";
            this.DateDeal.Size = new System.Drawing.Size(120, 21);
            this.DateDeal.TabIndex = 6;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(200, 69);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(59, 12);
            this.label8.Text = "制 单 人:";
            // 
            // TxtDealMan
            // 
            this.TxtDealMan.Location = new System.Drawing.Point(263, 65);
            this.TxtDealMan.Name = "TxtDealMan";
            this.TxtDealMan.Size = new System.Drawing.Size(120, 21);
            this.TxtDealMan.TabIndex = 7;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(394, 69);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(59, 12);
            this.label9.Text = "备    注:";
            // 
            // TxtRemark
            // 
            this.TxtRemark.Location = new System.Drawing.Point(457, 65);
            this.TxtRemark.MaxLength = 50;
            this.TxtRemark.Name = "TxtRemark";
            this.TxtRemark.Size = new System.Drawing.Size(120, 21);
            this.TxtRemark.TabIndex = 8;
            // 
            // FlexGridDetail
            // 
            this.FlexGridDetail.AllowEditing = true;
            this.FlexGridDetail.ColumnInfo = resources.GetString("FlexGridDetail.ColumnInfo");
            this.FlexGridDetail.Dock = DockStyle.Fill;
            this.FlexGridDetail.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None;
            this.FlexGridDetail.Font = new System.Drawing.Font("宋体", 10F);
            this.FlexGridDetail.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross;
            this.FlexGridDetail.Location = new System.Drawing.Point(3, 138);
            this.FlexGridDetail.Name = "FlexGridDetail";
            this.FlexGridDetail.Rows.Count = 1;
            this.FlexGridDetail.Rows.DefaultSize = 20;
            this.FlexGridDetail.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            this.FlexGridDetail.ShowCursor = true;
            this.FlexGridDetail.Size = new System.Drawing.Size(596, 527);
            this.FlexGridDetail.StyleInfo = resources.GetString("FlexGridDetail.StyleInfo");
            this.FlexGridDetail.TabIndex = 2;
            this.FlexGridDetail.MouseUp += new MouseEventHandler(this.FlexGridDetail_MouseUp);
            // 
            // ToolOrderBar
            // 
            this.ToolOrderBar.Items.AddRange(new ToolStripItem[] {
            this.ToolNewOrder,
            this.ToolSaveOrder,
            this.ToolDeleteRow,
            this.ToolPrintOrder});
            this.ToolOrderBar.Location = new System.Drawing.Point(3, 113);
            this.ToolOrderBar.Name = "ToolOrderBar";
            this.ToolOrderBar.RenderMode = ToolStripRenderMode.System;
            this.ToolOrderBar.Size = new System.Drawing.Size(596, 25);
            this.ToolOrderBar.TabIndex = 1;
            this.ToolOrderBar.Text = "ToolStrip2";
            // 
            // ToolNewOrder
            // 
            this.ToolNewOrder.Image = ((System.Drawing.Image)(resources.GetObject("ToolNewOrder.Image")));
            this.ToolNewOrder.Name = "ToolNewOrder";
            this.ToolNewOrder.Size = new System.Drawing.Size(73, 22);
            this.ToolNewOrder.Text = "新建单据";
            this.ToolNewOrder.Click += new EventHandler(this.ToolNewOrder_Click);
            // 
            // ToolSaveOrder
            // 
            this.ToolSaveOrder.Image = ((System.Drawing.Image)(resources.GetObject("ToolSaveOrder.Image")));
            this.ToolSaveOrder.Name = "ToolSaveOrder";
            this.ToolSaveOrder.Size = new System.Drawing.Size(73, 22);
            this.ToolSaveOrder.Text = "保存单据";
            this.ToolSaveOrder.Click += new EventHandler(this.ToolSaveOrder_Click);
            // 
            // ToolDeleteRow
            // 
            this.ToolDeleteRow.Image = ((System.Drawing.Image)(resources.GetObject("ToolDeleteRow.Image")));
            this.ToolDeleteRow.Name = "ToolDeleteRow";
            this.ToolDeleteRow.Size = new System.Drawing.Size(73, 22);
            this.ToolDeleteRow.Text = "删除物品";
            this.ToolDeleteRow.Click += new EventHandler(this.ToolDeleteRow_Click);
            // 
            // ToolPrintOrder
            // 
            this.ToolPrintOrder.Image = ((System.Drawing.Image)(resources.GetObject("ToolPrintOrder.Image")));
            this.ToolPrintOrder.Name = "ToolPrintOrder";
            this.ToolPrintOrder.Size = new System.Drawing.Size(73, 22);
            this.ToolPrintOrder.Text = "打印单据";
            this.ToolPrintOrder.Click += new EventHandler(this.ToolPrintOrder_Click);
            // 
            // FrmStockWareIn
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(886, 688);
            this.Controls.Add(this.splitContainer1);
            this.KeyPreview = true;
            this.Name = "FrmStockWareIn";
            this.Padding = new Padding(10);
            this.Text = "物品入库单";
            this.Load += new EventHandler(this.FrmStockWareIn_Load);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            this.splitContainer1.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.panelHead.ResumeLayout(false);
            this.panelHead.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            ((ISupportInitialize)(this.FlexGridWare)).EndInit();
            ((ISupportInitialize)(this.FlexGridDetail)).EndInit();
            this.ToolOrderBar.ResumeLayout(false);
            this.ToolOrderBar.PerformLayout();
            this.ResumeLayout(false);
        }

    }
}
