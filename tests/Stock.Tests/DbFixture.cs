/*
 * Gives the Stock test assembly one database shared by every class in the "db" collection, and
 * seeds stock slips through the business layer. xUnit creates DbFixture once for the collection,
 * which starts the server, and disposes it afterwards, which stops it. DbCollection binds the
 * fixture to that collection name. Seed saves in-slips and out-slips of one line each and reads
 * back on-hand quantity, so screen tests can set up stock and dated documents without going
 * through the forms.
 */
using System;
using System.Collections.Generic;
using TestSupport;
using Xunit;

namespace Stock.Tests
{
    /// <summary>One stand-in database with the YSYF schema for this assembly (DbHelperSQL.connectionString is static).</summary>
    public sealed class DbFixture : IDisposable
    {
        /// <summary>
        /// Started as a field initializer, so if startup throws, xUnit fails every test in the
        /// collection.
        /// </summary>
        public readonly StandInDatabase Db = StandInDatabase.Start();

        public void Dispose()
        {
            Db.Dispose();
        }
    }

    [CollectionDefinition("db")]
    public class DbCollection : ICollectionFixture<DbFixture>
    {
    }

    /// <summary>Slips saved straight through the BLL, to set up stock and dated documents.</summary>
    internal static class Seed
    {
        public static void StockIn(string name, string spec, decimal count, decimal price, DateTime date)
        {
            MELSALIN.BLL.StockWareIn bll = new MELSALIN.BLL.StockWareIn();
            MELSALIN.Model.StockWareIn model = new MELSALIN.Model.StockWareIn
            {
                OrderID = bll.GetMaxId(), BillID = bll.GetMaxBillId(), SourceBillName = "", SoruceBillID = "",
                ProduceDepartment = "", CheckDate = date, CheckMan = "", DealDate = date, DealMan = "", Remark = ""
            };
            // The single line uses the name as both WareID and WareName. Add must return true, or
            // the test doing the seeding fails at once.
            Assert.True(bll.Add(model, new List<MELSALIN.Model.StockWareInDetail> { new MELSALIN.Model.StockWareInDetail
            {
                ID = "", OrderID = model.OrderID, Equipment = "", WareID = name, WareName = name, Unit = "个", Material = "",
                Spec = spec, SumCount = count, EveryCount = 1, EveryWeight = 0, EveryPrice = price, Remark = ""
            } }));
        }

        public static string StockOut(string name, decimal count, DateTime date)
        {
            MELSALIN.BLL.StockWareOut bll = new MELSALIN.BLL.StockWareOut();
            MELSALIN.Model.StockWareOut model = new MELSALIN.Model.StockWareOut
            {
                OrderID = bll.GetMaxId(), BillID = bll.GetMaxBillId(), SourceBillName = "", SoruceBillID = "",
                MaterialDepartmentOut = "", MaterialDate = date, MaterialMan = "", SendMaterialMan = "", DealDate = date, DealMan = "", Remark = ""
            };
            Assert.True(bll.Add(model, new List<MELSALIN.Model.StockWareOutDetail> { new MELSALIN.Model.StockWareOutDetail
            {
                ID = "", OrderID = model.OrderID, WareID = name, WareName = name, Unit = "个", Material = "", Spec = "",
                WareCount = count, Price = 0, SumMoney = 0, Useing = "", Remark = ""
            } }));
            // The bill number is returned so a test can look for this slip on a management screen.
            return model.BillID;
        }

        public static decimal OnHand(string name)
        {
            // Only the name is set in the filter. Assert.Single needs exactly one stock row, so
            // each test reads goods whose name is its own and has only one spec.
            IList<MELSALIN.Model.StockWare> list = new MELSALIN.BLL.StockWare().GetList(new string[] { "", name, "", "" });
            Assert.Single(list);
            return list[0].ACount;
        }
    }
}
