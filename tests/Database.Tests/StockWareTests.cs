/*
 * Tests the StockWare data-access class: a second construction adds no database objects, and
 * GetList reports a ware's price from its newest stock-in detail. One ware row is written through
 * a transaction, then two stock-in details for ware 001 with prices 12.5 and 13.25. The sysobjects
 * count is read between the first and second construction, so any table or function the
 * constructor created is already counted.
 */
using System;
using System.Collections.Generic;
using MELSALIN.DBUtility;
using Xunit;

namespace Database.Tests
{
    [Collection("db")]
    public class StockWareTests
    {
        public StockWareTests(DbFixture fixture)
        {
        }

        /// <summary>
        /// Every detail goes to the same order and ware; only the row ID and the unit price change.
        /// </summary>
        private static MELSALIN.Model.StockWareInDetail InDetail(string id, decimal price)
        {
            MELSALIN.Model.StockWareInDetail d = new MELSALIN.Model.StockWareInDetail();
            d.ID = id; d.OrderID = "RK20240305001"; d.Equipment = ""; d.WareID = "001"; d.WareName = "钢管";
            d.Unit = "根"; d.Material = "Q235"; d.Spec = "20"; d.SumCount = 1; d.EveryCount = 1; d.EveryWeight = 1;
            d.EveryPrice = price; d.Remark = "";
            return d;
        }

        [Fact]
        public void ConstructorCreatesTableAndGetWarePriceOnceAndTheListReadsTheLatestPrice()
        {
            MELSALIN.DAL.StockWare dal = new MELSALIN.DAL.StockWare();
            MELSALIN.DAL.StockWareInDetail inDetail = new MELSALIN.DAL.StockWareInDetail();
            MELSALIN.Model.StockWare ware = new MELSALIN.Model.StockWare();
            ware.ID = "20240305143015001"; ware.WareID = "001"; ware.WareName = "钢管"; ware.Unit = "根";
            ware.Material = "Q235"; ware.Spec = "20"; ware.ACount = 3; ware.UniteField = "钢管Q23520";
            DbHelperSQL.ExecuteSqlTran(new List<DbHelperSQL.SQLTranText> { dal.SqlToTransactionAdd(ware) });
            inDetail.Add(InDetail("20240305143015001", 12.5m));
            inDetail.Add(InDetail("20240305143015002", 13.25m));
            // Taken after the first construction, so an equal count later means the second
            // construction created nothing new.
            object objects = DbHelperSQL.GetSingle("select count(1) from sysobjects");

            new MELSALIN.DAL.StockWare();

            Assert.Equal(objects, DbHelperSQL.GetSingle("select count(1) from sysobjects"));
            MELSALIN.Model.StockWare read = dal.GetList("")[0];
            // 13.25 comes from the later detail (ID ending 002), not 12.5 from the earlier one.
            Assert.Equal(13.25m, read.Price);
            Assert.Equal(3m, read.ACount);
        }
    }
}
