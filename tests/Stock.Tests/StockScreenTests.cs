/*
 * Drives the stock screens as a user would, against the shared database. Most tests show a form,
 * fill its grid with tab-separated rows, and call SaveOrder or a find handler. They then check
 * stock through Seed.OnHand or the form's own grids and labels. Grid cells are addressed as [row,
 * column] with row 0 as the header, so a grid with one result has two rows. Each test uses goods
 * names of its own, because on-hand lookups go by name and must find exactly one row.
 */
using System;
using System.Windows.Forms;
using Xunit;

namespace Stock.Tests
{
    [Collection("db")]
    public class StockScreenTests
    {
        [Fact]
        public void StockInOfTwoGoodsRaisesStockAndEditReplacesIt()
        {
            using (FrmStockWareIn frm = new FrmStockWareIn())
            {
                frm.Show();
                Assert.StartsWith("SI" + DateTime.Now.ToString("yyMMdd"), frm.TxtBillID.Text);
                // The leading tab leaves column 0 empty. Column 7 holds the count (5) and column
                // 10 the unit price.
                frm.FlexGridDetail.AddItem("\tW01\t入库螺栓\t个\tQ235\tM8\t\t5\t1\t0\t1.50\t");
                frm.FlexGridDetail.AddItem("\tW02\t入库螺母\t个\tQ235\tM8\t\t7\t1\t0\t0.50\t");
                Assert.True(frm.SaveOrder());
                Assert.Equal(5m, Seed.OnHand("入库螺栓"));
                Assert.Equal(7m, Seed.OnHand("入库螺母"));

                // 修改已保存的单据:先冲回原数量再入新数量
                frm.FlexGridDetail[1, 7] = "8";
                // Saving the edited slip again must leave 8 on hand, not 5 + 8 = 13.
                Assert.True(frm.SaveOrder());
                Assert.Equal(8m, Seed.OnHand("入库螺栓"));
                // The slip's unit price of 1.50 is still the stock price after the edit.
                Assert.Equal(1.50m, new MELSALIN.BLL.StockWare().GetList(new string[] { "", "入库螺栓", "", "" })[0].Price);
            }
        }

        [Fact]
        public void StockOutLowersStock()
        {
            // Ten are on hand first, so taking out 3 leaves 7.
            Seed.StockIn("出库垫片", "", 10, 1, DateTime.Today);
            using (FrmStockWareOut frm = new FrmStockWareOut())
            {
                frm.Show();
                // Column 6 holds the quantity taken out (3).
                frm.FlexGridDetail.AddItem("\tW03\t出库垫片\t个\t\t\t3\t1\t3\t\t");
                Assert.True(frm.SaveOrder());
            }
            Assert.Equal(7m, Seed.OnHand("出库垫片"));
        }

        [Fact]
        public void StockOutOfGoodsNeverStockedIsRefused()
        {
            using (FrmStockWareOut frm = new FrmStockWareOut())
            using (Timer closer = new Timer { Interval = 200 })
            {
                frm.Show();
                // The number is kept to prove below that no slip with it was saved.
                string billID = frm.TxtBillID.Text;
                frm.FlexGridDetail.AddItem("\tW04\t从未入库\t个\t\t\t1\t1\t1\t\t");
                // BLL 拒绝时弹出警告框,由计时器关闭
                closer.Tick += delegate { foreach (Form f in Application.OpenForms) if (f != frm) { f.Close(); break; } };
                // A WinForms timer ticks on the UI thread, which keeps pumping messages while the
                // modal warning is open. That lets it close the first open form other than this
                // one, so SaveOrder can return.
                closer.Start();
                Assert.False(frm.SaveOrder());
                // The refused goods leave neither a slip nor, as checked next, a stock row behind.
                Assert.False(new MELSALIN.BLL.StockWareOut().ExistsBillID(billID));
            }
            Assert.Empty(new MELSALIN.BLL.StockWare().GetList(new string[] { "", "从未入库", "", "" }));
        }

        [Fact]
        public void StockTakeSetsCountedQuantity()
        {
            Seed.StockIn("盘点扳手", "", 10, 1, DateTime.Today);
            using (FrmStockWareCheck frm = new FrmStockWareCheck())
            {
                frm.Show();
                // Column 6 is the book quantity (10) and column 7 the counted one (6). Saving sets
                // stock to the counted 6.
                frm.FlexGridDetail.AddItem("\tW05\t盘点扳手\t个\t\t\t10\t6");
                Assert.True(frm.SaveOrder());
            }
            Assert.Equal(6m, Seed.OnHand("盘点扳手"));
        }

        [Fact]
        public void StockTakeOpenedForEditRecountsFromTheBookQuantity()
        {
            Seed.StockIn("复盘卡尺", "", 10, 1, DateTime.Today);
            string orderID;
            using (FrmStockWareCheck frm = new FrmStockWareCheck())
            {
                frm.Show();
                frm.FlexGridDetail.AddItem("\tW06\t复盘卡尺\t个\t\t\t10\t6");
                Assert.True(frm.SaveOrder());
                // The saved order ID lets a second form open the same stock-take for editing.
                orderID = frm.strOrderID;
            }
            // 从盘点单管理打开修改:明细从数据库载入,实盘数量改为 7
            using (FrmStockWareCheck frm = new FrmStockWareCheck { IsAdding = false, strOrderID = orderID })
            {
                frm.Show();
                // The grid holds the header plus the one saved line. Its book quantity shows as
                // saved, 10, not the 6 now on hand.
                Assert.Equal(2, frm.FlexGridDetail.Rows.Count);
                Assert.Equal("10", frm.FlexGridDetail[1, 6]);
                frm.FlexGridDetail[1, 7] = "7";
                Assert.True(frm.SaveOrder());
            }
            // Stock becomes the new count, 7.
            Assert.Equal(7m, Seed.OnHand("复盘卡尺"));
        }

        [Fact]
        public void GoodsAddedToAStockTakeOnEditAreSetToTheirCount()
        {
            Seed.StockIn("补盘钳子", "", 10, 1, DateTime.Today);
            Seed.StockIn("补盘锤子", "", 5, 1, DateTime.Today);
            string orderID;
            using (FrmStockWareCheck frm = new FrmStockWareCheck())
            {
                frm.Show();
                frm.FlexGridDetail.AddItem("\tW08\t补盘钳子\t个\t\t\t10\t6");
                Assert.True(frm.SaveOrder());
                orderID = frm.strOrderID;
            }
            // 修改盘点单时新加一行:库存应为实盘数量,而非在账面数量上再加
            using (FrmStockWareCheck frm = new FrmStockWareCheck { IsAdding = false, strOrderID = orderID })
            {
                frm.Show();
                // This line is added during the edit: book quantity 5, counted 3.
                frm.FlexGridDetail.AddItem("\tW09\t补盘锤子\t个\t\t\t5\t3");
                Assert.True(frm.SaveOrder());
            }
            // The line saved earlier still leaves its count of 6 after the second save.
            Assert.Equal(6m, Seed.OnHand("补盘钳子"));
            Assert.Equal(3m, Seed.OnHand("补盘锤子"));
        }

        [Fact]
        public void BrowseFindsByNameAndSpecWithCurrentPrice()
        {
            // Same name with two specs, so only the spec filter can pick out the 300mm row.
            Seed.StockIn("浏览锉刀", "200mm", 2, 3, DateTime.Today);
            Seed.StockIn("浏览锉刀", "300mm", 4, 5, DateTime.Today);
            using (FrmStcokBrowse frm = new FrmStcokBrowse())
            {
                frm.Show();
                frm.TxtWareName.Text = "浏览锉刀";
                frm.TxtSpec.Text = "300mm";
                frm.btnFind_Click(null, EventArgs.Empty);
                Assert.Equal(2, frm.FlexGridStock.Rows.Count);
                // Column 7 shows the quantity 4 and column 8 the price 5 with two decimals.
                Assert.Equal("4", frm.FlexGridStock[1, 7]);
                Assert.Equal("5.00", frm.FlexGridStock[1, 8]);
            }
        }

        [Fact]
        public void StockInReportTotalsGoodsOverDateRange()
        {
            // Three dates: two inside the range of 1 to 20 March and one in April outside it.
            Seed.StockIn("统计钢板", "2mm", 4, 1, new DateTime(2001, 3, 5));
            Seed.StockIn("统计钢板", "2mm", 6, 1, new DateTime(2001, 3, 20));
            Seed.StockIn("统计钢板", "2mm", 100, 1, new DateTime(2001, 4, 2));
            using (FrmRptStockWareIn frm = new FrmRptStockWareIn())
            {
                frm.Show();
                frm.DateSmall.Value = new DateTime(2001, 3, 1);
                frm.DateLarge.Value = new DateTime(2001, 3, 20);
                frm.btnFind_Click(null, EventArgs.Empty);
                // One row for the goods sums 4 + 6 = 10. The slip on the end date, 20 March,
                // counts; the April 100 does not.
                Assert.Equal(2, frm.FlexGridReport.Rows.Count);
                Assert.Equal("统计钢板", frm.FlexGridReport[1, 1]);
                Assert.Equal("10", frm.FlexGridReport[1, 4]);
                Assert.Equal("合计数量:10", frm.LblSumCount.Text);
            }
        }

        [Fact]
        public void StockOutReportTotalsGoodsOverDateRange()
        {
            // Stocked first, since a stock-out of goods never stocked is refused.
            Seed.StockIn("统计角钢", "", 50, 1, new DateTime(2001, 5, 1));
            Seed.StockOut("统计角钢", 3, new DateTime(2001, 5, 10));
            Seed.StockOut("统计角钢", 2, new DateTime(2001, 5, 31));
            Seed.StockOut("统计角钢", 9, new DateTime(2001, 6, 1));
            using (FrmRptStockWareOut frm = new FrmRptStockWareOut())
            {
                frm.Show();
                frm.DateSmall.Value = new DateTime(2001, 5, 1);
                frm.DateLarge.Value = new DateTime(2001, 5, 31);
                frm.btnFind_Click(null, EventArgs.Empty);
                // Only 10 May and 31 May fall in the range, giving 3 + 2 = 5. The outflow of 9 on
                // 1 June is left out.
                Assert.Equal(2, frm.FlexGridReport.Rows.Count);
                Assert.Equal("5", frm.FlexGridReport[1, 4]);
            }
        }

        [Fact]
        public void OutManageSearchesByDateRange()
        {
            Seed.StockIn("管理圆钢", "", 50, 1, new DateTime(2002, 5, 1));
            string inRange = Seed.StockOut("管理圆钢", 1, new DateTime(2002, 5, 10));
            string outOfRange = Seed.StockOut("管理圆钢", 1, new DateTime(2002, 6, 10));
            using (FrmStockWareOutManage frm = new FrmStockWareOutManage())
            {
                // The form's background worker reports completion through the UI message loop. The
                // test thread pumps that loop with DoEvents until the worker is idle, both after
                // Show and after the search.
                frm.Show();
                while (frm.backgroundWorker1.IsBusy) Application.DoEvents();
                frm.DateDealSmall.Value = new DateTime(2002, 5, 1);
                // Checked so the search uses an upper bound as well.
                frm.DateDealLarge.Checked = true;
                frm.DateDealLarge.Value = new DateTime(2002, 5, 31);
                frm.btnFind_Click(null, EventArgs.Empty);
                while (frm.backgroundWorker1.IsBusy) Application.DoEvents();
                // One more pass of the message loop handles anything still queued after the worker
                // finished, before the grid is read.
                Application.DoEvents();
                Assert.Equal(2, frm.FlexGridBill.Rows.Count);
                Assert.Equal(inRange, frm.FlexGridBill[1, 2]);
                // Confirms the two slips got different numbers, so the match above really picked
                // the May one.
                Assert.NotEqual(outOfRange, inRange);
            }
        }

        [Fact]
        public void SlipNumbersGoOnPast99InADay()
        {
            MELSALIN.BLL.StockWareIn inBll = new MELSALIN.BLL.StockWareIn();
            MELSALIN.BLL.StockWareOut outBll = new MELSALIN.BLL.StockWareOut();
            MELSALIN.BLL.StockCheck checkBll = new MELSALIN.BLL.StockCheck();
            string day = DateTime.Now.ToString("yyMMdd");
            // Fills numbers 01 to 99 (i.ToString("00")) for today's in-slips, out-slips and
            // stock-take slips, going straight through the DAL. Numbers that earlier tests already
            // took today are skipped.
            for (int i = 1; i <= 99; i++)
            {
                string n = day + i.ToString("00");
                if (!inBll.ExistsBillID("SI" + n))
                    new MELSALIN.DAL.StockWareIn().Add(new MELSALIN.Model.StockWareIn { OrderID = "SI" + n, BillID = "SI" + n,
                        SourceBillName = "", SoruceBillID = "", ProduceDepartment = "", CheckDate = DateTime.Today, CheckMan = "",
                        DealDate = DateTime.Today, DealMan = "", Remark = "" });
                if (!outBll.ExistsBillID("SO" + n))
                    new MELSALIN.DAL.StockWareOut().Add(new MELSALIN.Model.StockWareOut { OrderID = "SO" + n, BillID = "SO" + n,
                        SourceBillName = "", SoruceBillID = "", MaterialDepartmentOut = "", MaterialDate = DateTime.Today,
                        MaterialMan = "", SendMaterialMan = "", DealDate = DateTime.Today, DealMan = "", Remark = "" });
                if (!checkBll.ExistsBillID("SP" + n))
                    new MELSALIN.DAL.StockCheck().Add(new MELSALIN.Model.StockCheck { OrderID = "SP" + n, BillID = "SP" + n,
                        CheckDate = DateTime.Today, CheckMan = "", DealDate = DateTime.Today, DealMan = "", Remark = "" });
            }

            // With 99 used, the next number grows to three digits, 100, instead of wrapping back.
            Assert.Equal("SI" + day + "100", inBll.GetMaxBillId());
            Assert.Equal("SO" + day + "100", outBll.GetMaxBillId());
            Assert.Equal("SP" + day + "100", checkBll.GetMaxBillId());
        }
    }
}
