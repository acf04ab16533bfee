/*
 * Tests the DataAccess factory and a path from the business classes down to a StandInDatabase
 * built from Shop.sql. DbFixture starts that database once for every class in the "db" collection,
 * points DataAccess.path at the SQL Server assembly, and disposes the database when the collection
 * ends. DataAccessTests is outside the collection and sets the path itself, so it does not rely on
 * the fixture having run. ChainTests adds a shop and checks its admin login, then adds a reminder
 * and counts it on today's calendar.
 */
using System;
using System.IO;
using MELSALIN.DALFactory;
using TestSupport;
using Xunit;

namespace Chain.Tests
{
    public class DbFixture : IDisposable
    {
        public StandInDatabase Db { get; private set; }

        public DbFixture()
        {
            Db = StandInDatabase.Start(Path.Combine(StandInDatabase.RepoRoot, "tests", "Chain.Tests", "Shop.sql"));
            // The factory loads its classes from the assembly named by this static path, so the
            // business classes used in ChainTests reach the SQL Server data-access layer only
            // after it is set.
            DataAccess.path = "MELSALIN.SQLServerDAL";
        }

        public void Dispose()
        {
            Db.Dispose();
        }
    }

    [CollectionDefinition("db")]
    public class DbCollection : ICollectionFixture<DbFixture> { }

    public class DataAccessTests
    {
        [Fact]
        public void DataAccess_GivesTheSqlServerClassForThePathAndNullForAMissingAssembly()
        {
            DataAccess.path = "MELSALIN.SQLServerDAL";
            Assert.IsType<MELSALIN.SQLServerDAL.Shop>(DataAccess.CreateShop());
            // 008 (MELSALIN.WebServiceDAL) is not built, so its path finds no assembly.
            Assert.Null(DataAccess.CreateObject("MELSALIN.WebServiceDAL", "MELSALIN.WebServiceDAL.Shop"));
        }
    }

    [Collection("db")]
    public class ChainTests
    {

        [Fact]
        public void Shop_AddStoresTheShopAndItsAdminWhoLogsInWithTheDefaultPassword()
        {
            MELSALIN.BLL.Shop shops = new MELSALIN.BLL.Shop();
            shops.Add(new MELSALIN.Model.Shop { ShopID = "S01", ShopName = "总店", WhetherHead = true, MasterMan = "", LinkMan = "", Phone = "", Address = "", Remark = "", Inf2 = "", Inf3 = "" });

            Assert.Equal("总店", shops.GetModel("S01").ShopName);
            MELSALIN.BLL.Users users = new MELSALIN.BLL.Users();
            // The right password gives ValidatePass and a wrong one gives PwdNotRight, so the
            // admin account exists and only the password check failed.
            Assert.Equal(MELSALIN.BLL.Users.AuthenticationResult.ValidatePass, users.Authentication("S01", "admin", "123456"));
            Assert.Equal(MELSALIN.BLL.Users.AuthenticationResult.PwdNotRight, users.Authentication("S01", "admin", "654321"));
        }

        [Fact]
        public void Remind_TodaysCalendarCountsAReminderLaterTodayOnce()
        {
            // The reminder below names order T01 in shop S02, so that order row is inserted first
            // with plain SQL.
            MELSALIN.DBUtility.DbHelperSQL.ExecuteSql("insert into SuiteOrder(OrderID, ShopID) values ('T01', 'S02')");
            // Tomorrow at midnight minus one second is 23:59:59 today, the last moment that still
            // counts as today.
            new MELSALIN.BLL.Remind().Add(new MELSALIN.Model.Remind { ID = "R01", ShopID = "S02", OrderID = "T01", RemindTypeID = 0, RemindDate = DateTime.Today.AddDays(1).AddSeconds(-1), CustomerID = "", ManName = "", WomanName = "", Phone = "" });

            Assert.Equal(1, new MELSALIN.BLL.Remind().GetSalesRoomCalendar("S02", DateTime.Today, 0));
        }
    }
}
