using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Xunit;

namespace MELSALIN.Tests
{
    /// <summary>
    /// 采购、销售、退货单据与自动入库：按 011_USL 的 FrmWareIn/FrmWareOut/FrmWareOutBack 保存时的调用顺序。
    /// </summary>
    [Collection("db")]
    public class DocumentTests
    {
        /// <summary>
        /// One Parameter object serves every test; the ID counters it reads and writes live in the
        /// shared database.
        /// </summary>
        private static readonly BLL.Parameter Param = new BLL.Parameter();

        public DocumentTests(DbFixture fixture)
        {
        }

        /// <summary>
        /// Values come in groups of four, name, spec, amount and price; InLines("螺栓", "M6", 3,
        /// 10.5m, "螺母", "M6", 2, 4) gives two lines, with WareID W0 and W4 because i steps by four.
        /// </summary>
        private static List<Model.WareInDetail> InLines(params object[] v)
        {
            var list = new List<Model.WareInDetail>();
            for (int i = 0; i < v.Length; i += 4)
                list.Add(new Model.WareInDetail { WareID = "W" + i, WareName = (string)v[i], Unit = "个", Material = "Q235", Spec = (string)v[i + 1], Amount = Convert.ToDecimal(v[i + 2]), Price = Convert.ToDecimal(v[i + 3]) });
            return list;
        }

        /// <summary>FrmWareIn.BtnSave_Click，新建供应商的添加路径。</summary>
        private static Model.WareIn SavePurchase(DateTime date, decimal paid, List<Model.WareInDetail> lines)
        {
            var provide = new BLL.Provide();
            var money = new BLL.ProvideMoney();
            var detail = new BLL.WareInDetail();
            // For the two lines above: 3 × 10.5 + 2 × 4 = 39.5.
            decimal should = lines.Sum(l => l.Amount * l.Price);
            // The new supplier starts owing what was not paid now: 39.5 − 20 = 19.5.
            var mp = new Model.Provide { ProvideID = provide.GetMaxId(), ProvideName = "供应商" + Guid.NewGuid().ToString("N").Substring(0, 8), LinkMan = "", Phone = "", Fax = "", Mobile = "", Address = "", Remark = "", ShouldPay = should - paid };
            var order = new Model.WareIn { OrderID = Param.GetMaxId("WareInMaxID"), ProvideID = mp.ProvideID, OrderDate = date, OrderMan = "张三", ShouldMoney = should, FirstMoney = paid, MoneyDate = date, PayMoneyMan = "张三", ReceiptMoneyMan = "李四", PayType = "现金", PayTicketID = "", Remark = "", WhetherOver = false, ComeAndGoShouldMoney = "0.00" };
            for (int i = 0; i < lines.Count; i++)
            {
                // No detail has been added yet, so GetMaxId returns the same value on each pass
                // and the lines get consecutive IDs max+1, max+2 and so on.
                lines[i].ID = (long.Parse(detail.GetMaxId()) + i + 1).ToString();
                lines[i].OrderID = order.OrderID;
            }
            // The owed record, type 0, holds the full order amount and points at the order through
            // both OrderID and ParentOrderID.
            var owed = new Model.ProvideMoney { ID = money.GetMaxID(), OrderID = order.OrderID, ProvideID = mp.ProvideID, MoneyDate = date, PayMoneyMan = "", ReceiptMoneyMan = "", Money = should, PayType = "", PayTicketID = "", OrderType = 0, ParentOrderID = order.OrderID, Remark = "应付款", ComeAndGoShouldMoney = order.ComeAndGoShouldMoney };
            // The owed record is not stored yet, so the paid record takes max+1 for its ID; it has
            // its own number from the WareInPayMaxID counter and links back through ParentOrderID.
            var paidRec = new Model.ProvideMoney { ID = (long.Parse(money.GetMaxID()) + 1).ToString(), OrderID = Param.GetMaxId("WareInPayMaxID"), ProvideID = mp.ProvideID, MoneyDate = date, PayMoneyMan = "张三", ReceiptMoneyMan = "李四", Money = paid, PayType = "现金", PayTicketID = "", OrderType = 1, ParentOrderID = order.OrderID, Remark = "实付款", ComeAndGoShouldMoney = order.ComeAndGoShouldMoney };
            var mpar = Param.GetModel();
            // The counters go back to the database only with Param.Update at the end, after every
            // row is added, so the next save draws new numbers.
            mpar.WareInMaxID = Param.GetMaxId("WareInMaxID");
            mpar.WareInPayMaxID = paidRec.OrderID;

            // Rows are added in this order: supplier, order header, lines, owed money, paid money,
            // then the counters.
            provide.Add(mp);
            new BLL.WareIn().Add(order);
            foreach (var l in lines) detail.Add(l);
            money.Add(owed);
            money.Add(paidRec);
            Param.Update(mpar);
            return order;
        }

        /// <summary>FrmWareOut.BtnSave_Click（新建客户）与 FrmWareOutBack 的保存（已有客户）。</summary>
        private static string SaveSale(bool back, string customerID, DateTime date, decimal should, decimal paid, string wareName, decimal amount)
        {
            var customer = new BLL.Customer();
            var money = new BLL.CustomerMoney();
            Model.Customer mc;
            // A null ID means a new customer whose balance starts at should − paid; otherwise the
            // existing balance is lowered by that amount, as a return does. Example: a sale of 100
            // with 30 paid gives 70, then a return of 25 with 5 paid gives 70 − 20 = 50.
            if (customerID == null)
            {
                mc = new Model.Customer { CustomerID = customer.GetMaxId(), CustomerName = "客户" + Guid.NewGuid().ToString("N").Substring(0, 8), LinkMan = "", Phone = "", Fax = "", Mobile = "", Address = "", Remark = "", ShouldReceipt = should - paid };
                customer.Add(mc);
            }
            else
            {
                mc = customer.GetModel(customerID);
                mc.ShouldReceipt = mc.ShouldReceipt - (should - paid);
                customer.Update(mc);
            }
            // Returns and sales keep separate order and payment counters, chosen here by back.
            string orderID = Param.GetMaxId(back ? "WareOutBackMaxID" : "WareOutMaxID");
            string payID = Param.GetMaxId(back ? "WareOutBackPayMaxID" : "WareOutPayMaxID");
            string detailID = back ? new BLL.WareOutBackDetail().GetMaxId() : new BLL.WareOutDetail().GetMaxId();
            // Returns use money types 2 (owed) and 3 (paid); sales take theirs from
            // EnumCustomerMoneyOrderType.
            var owed = new Model.CustomerMoney { ID = money.GetMaxID(), OrderID = orderID, CustomerID = mc.CustomerID, MoneyDate = date, PayMoneyMan = "", ReceiptMoneyMan = "", Money = should, PayType = "", PayTicketID = "", OrderType = back ? 2 : (int)Common.EnumData.EnumCustomerMoneyOrderType.销售应收款, ParentOrderID = orderID, Remark = "", ComeAndGoShouldMoney = "0.00" };
            var paidRec = new Model.CustomerMoney { ID = (long.Parse(money.GetMaxID()) + 1).ToString(), OrderID = payID, CustomerID = mc.CustomerID, MoneyDate = date, PayMoneyMan = "王五", ReceiptMoneyMan = "赵六", Money = paid, PayType = "现金", PayTicketID = "", OrderType = back ? 3 : (int)Common.EnumData.EnumCustomerMoneyOrderType.销售实收款, ParentOrderID = orderID, Remark = "", ComeAndGoShouldMoney = "0.00" };
            if (back)
            {
                // A return is saved as finished (WhetherOver true), a sale as open.
                new BLL.WareOutBack().Add(new Model.WareOutBack { OrderID = orderID, CustomerID = mc.CustomerID, OrderDate = date, OrderMan = "王五", ShouldMoney = should, FirstMoney = paid, MoneyDate = date, PayMoneyMan = "王五", ReceiptMoneyMan = "赵六", PayType = "现金", PayTicketID = "", Remark = "", WhetherOver = true, ComeAndGoShouldMoney = "0.00" });
                // The single line's unit price is the order amount over the quantity, 100 / 4 = 25
                // for the sale test; an amount of 0 would divide by zero.
                new BLL.WareOutBackDetail().Add(new Model.WareOutBackDetail { ID = (long.Parse(detailID) + 1).ToString(), OrderID = orderID, WareID = "W1", WareName = wareName, Unit = "个", Material = "", Spec = "", Amount = amount, Price = should / amount });
            }
            else
            {
                new BLL.WareOut().Add(new Model.WareOut { OrderID = orderID, CustomerID = mc.CustomerID, OrderDate = date, OrderMan = "王五", ShouldMoney = should, FirstMoney = paid, MoneyDate = date, PayMoneyMan = "王五", ReceiptMoneyMan = "赵六", PayType = "现金", PayTicketID = "", Remark = "", WhetherOver = false, ComeAndGoShouldMoney = "0.00" });
                new BLL.WareOutDetail().Add(new Model.WareOutDetail { ID = (long.Parse(detailID) + 1).ToString(), OrderID = orderID, WareID = "W1", WareName = wareName, Unit = "个", Material = "", Spec = "", Amount = amount, Price = should / amount });
            }
            money.Add(owed);
            money.Add(paidRec);
            var mpar = Param.GetModel();
            // Only the two counters of the document kind just saved are changed.
            if (back) { mpar.WareOutBackMaxID = orderID; mpar.WareOutBackPayMaxID = payID; }
            else { mpar.WareOutMaxID = orderID; mpar.WareOutPayMaxID = payID; }
            Param.Update(mpar);
            return orderID;
        }

        private static string Unique(string name)
        {
            // Six hex characters from a GUID keep ware names apart in the shared database, so
            // stock and report checks see only this test's rows.
            return name + Guid.NewGuid().ToString("N").Substring(0, 6);
        }

        [Fact]
        public void PurchaseOfTwoLinesIsReadBackWithTheSupplierBalance()
        {
            var order = SavePurchase(new DateTime(2003, 5, 6), 20m, InLines("螺栓", "M6", 3, 10.5m, "螺母", "M6", 2, 4));

            var back = new BLL.WareIn().GetModel(order.OrderID);
            Assert.Equal(39.5m, back.ShouldMoney);
            Assert.Equal(new DateTime(2003, 5, 6), back.OrderDate);
            DataTable lines = new BLL.WareInDetail().GetList("OrderID='" + order.OrderID + "'").Tables[0];
            Assert.Equal(39.5m, lines.Rows.Cast<DataRow>().Sum(r => Convert.ToDecimal(r["Price"]) * Convert.ToDecimal(r["Amount"])));
            // The supplier is new, so its only open order is the one just saved.
            Assert.Single(new BLL.WareIn().GetList("ProvideID='" + order.ProvideID + "' And WhetherOver=0").Tables[0].Rows);
            Assert.Equal(19.5m, new BLL.Provide().GetModel(order.ProvideID).ShouldPay);
            // The owed record holds the whole 39.5 and the paid record the 20 paid at once.
            Assert.Equal(39.5m, new BLL.ProvideMoney().GetShouldPayModel(order.OrderID, false).Money);
            Assert.Equal(20m, new BLL.ProvideMoney().GetFirstPayModel(order.OrderID, false).Money);
        }

        [Fact]
        public void SaleThenReturnMoveTheCustomerBalance()
        {
            string sale = SaveSale(false, null, new DateTime(2003, 6, 1), 100m, 30m, "水泥", 4);
            var customerID = new BLL.WareOut().GetModel(sale).CustomerID;
            Assert.Equal(70m, new BLL.Customer().GetModel(customerID).ShouldReceipt);
            Assert.Equal(30m, new BLL.CustomerMoney().GetFirstReceiptModel(sale, false).Money);

            string ret = SaveSale(true, customerID, new DateTime(2003, 6, 2), 25m, 5m, "水泥", 1);
            Assert.True(new BLL.WareOutBack().Exists(ret));
            // The return of 25 with 5 paid lowers the balance by 20, from 70 to 50.
            Assert.Equal(50m, new BLL.Customer().GetModel(customerID).ShouldReceipt);
            Assert.Equal(25m, new BLL.CustomerMoney().GetShouldReceiptModel(ret, true).Money);
            Assert.Equal("水泥", new BLL.WareOutBackDetail().GetList("OrderID='" + ret + "'").Tables[0].Rows[0]["WareName"]);
        }

        [Fact]
        public void PurchaseIsPostedToStockWhenUseAutoStockIsOn()
        {
            string name = Unique("钢板");
            // Same name, different specs, so the two lines are two different goods.
            var lines = InLines(name, "2mm", 5, 30, name, "3mm", 2, 40);
            var order = SavePurchase(new DateTime(2003, 7, 1), 0m, lines);
            var mpar = Param.GetModel();
            // The flag is stored and read back on the next line before posting, the same check the
            // save path makes.
            mpar.UseAutoStock = true;
            Param.Update(mpar);

            if (Param.GetModel().UseAutoStock) Assert.True(new BLL.StockWareIn().Add(order, lines));

            var stock = new BLL.StockWareIn().GetModelBySourceBillID(order.OrderID);
            Assert.Equal("采购入库单", stock.SourceBillName);
            Assert.Equal(2, new BLL.StockWareInDetail().GetList(stock.OrderID).Count);
            // A stock row is found by name + material + spec, here name + "Q235" + "2mm", holding
            // the 5 bought.
            Assert.Equal(5m, new BLL.StockWare().GetModelUniteField(name + "Q2352mm").ACount);
            Assert.Equal(2m, new BLL.StockWare().GetModelUniteField(name + "Q2353mm").ACount);
        }

        [Fact]
        public void TwoLinesOfOneNewGoodsMakeOneStockRowWithTheirSum()
        {
            string name = Unique("角钢");
            // Both lines have the same name, material and spec, so they merge into one stock row
            // of 4 + 6 = 10.
            var lines = InLines(name, "L50", 4, 10, name, "L50", 6, 11);
            Assert.True(new BLL.StockWareIn().Add(SavePurchase(new DateTime(2003, 7, 2), 0m, lines), lines));

            Assert.Equal(10m, new BLL.StockWare().GetModelUniteField(name + "Q235L50").ACount);
            Assert.Single(new BLL.StockWare().GetList("WareName='" + name + "'"));
        }

        [Fact]
        public void EditedPurchaseReplacesItsStockQuantity()
        {
            string name = Unique("圆钢");
            var order = SavePurchase(new DateTime(2003, 7, 3), 0m, InLines(name, "20", 5, 10));
            var stock = new BLL.StockWareIn();
            Assert.True(stock.Add(order, InLines(name, "20", 5, 10)));

            // Stock becomes 3 rather than 5 + 3 = 8: the edit replaces the earlier quantity.
            Assert.True(stock.Update(order, InLines(name, "20", 3, 10)));

            Assert.Equal(3m, new BLL.StockWare().GetModelUniteField(name + "Q23520").ACount);
        }

        [Fact]
        public void EditOfAPurchaseNeverPostedToStockIsRefused()
        {
            // The order is saved but never posted to stock, so the later Update has nothing to
            // change and returns false.
            var order = SavePurchase(new DateTime(2003, 7, 4), 0m, InLines(Unique("扁钢"), "5", 1, 1));

            Assert.False(new BLL.StockWareIn().Update(order, InLines("扁钢", "5", 1, 1)));
        }

        [Fact]
        public void PurchaseReportTotalsOnlyOrdersInTheDateRange()
        {
            string name = Unique("铜管");
            // 1 March and 31 March lie inside the report range; the order of 1 April lies outside
            // and adds nothing.
            SavePurchase(new DateTime(2001, 3, 1), 0m, InLines(name, "D10", 2, 10, name, "D12", 1, 40));
            SavePurchase(new DateTime(2001, 3, 31), 0m, InLines(name, "D10", 3, 20));
            SavePurchase(new DateTime(2001, 4, 1), 0m, InLines(name, "D10", 100, 1));

            var rows = new BLL.WareInDetail().GetWareInDetailReport(new DateTime(2001, 3, 1), new DateTime(2001, 3, 31)).Tables[0].Rows.Cast<DataRow>().Where(r => (string)r["WareName"] == name).ToList();

            // One row per spec: D10 and D12. D10 sums 2 + 3 = 5 units and 2 × 10 + 3 × 20 = 80;
            // its AvgPrice 15 is the mean of the prices 10 and 20, not 80 / 5 = 16. SumWareMoney
            // 80 + 40 = 120 is the ware's total over all specs, repeated on each row.
            Assert.Equal(2, rows.Count);
            Assert.Equal("D10", rows[0]["Spec"].ToString().Trim());
            Assert.Equal(5m, Convert.ToDecimal(rows[0]["SumAmount"]));
            Assert.Equal(80m, Convert.ToDecimal(rows[0]["SumMoney"]));
            Assert.Equal(15m, Convert.ToDecimal(rows[0]["AvgPrice"]));
            Assert.Equal(120m, Convert.ToDecimal(rows[0]["SumWareMoney"]));
            Assert.Equal(120m, Convert.ToDecimal(rows[1]["SumWareMoney"]));
        }

        [Fact]
        public void SalesReportTotalsOnlyOrdersInTheDateRange()
        {
            string name = Unique("砂石");
            // The August sale of 60 for 3 units is inside the range; the September sale of 999 is
            // outside and must not be counted.
            SaveSale(false, null, new DateTime(2001, 8, 10), 60m, 0m, name, 3);
            SaveSale(false, null, new DateTime(2001, 9, 10), 999m, 0m, name, 1);

            DataRow row = new BLL.WareOutDetail().GetWareOutDetailReport(new DateTime(2001, 8, 1), new DateTime(2001, 8, 31)).Tables[0].Rows.Cast<DataRow>().Single(r => (string)r["WareName"] == name);

            Assert.Equal(3m, Convert.ToDecimal(row["SumAmount"]));
            Assert.Equal(60m, Convert.ToDecimal(row["SumMoney"]));
            Assert.Equal(60m, Convert.ToDecimal(row["SumWareMoney"]));
        }
    }
}
