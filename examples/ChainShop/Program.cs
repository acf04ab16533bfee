/*
 * Points the data layer at a StandInDatabase for one run: the DbHelperSQL and DataAccess statics
 * are set first, then MELSALIN.BLL.Shop adds a head shop and reads every shop back, and leaving
 * the using block disposes the database.
 */
using System;
using System.IO;
using MELSALIN.DALFactory;
using MELSALIN.DBUtility;
using TestSupport;

namespace ChainShop
{
    /// <summary>
    /// 示例：启动 SQL Server 替身（空闲端口，建表脚本 tests/Chain.Tests/Shop.sql），增加一个门店并列出全部门店
    /// </summary>
    internal static class Program
    {
        private static void Main()
        {
            using (StandInDatabase db = StandInDatabase.Start(Path.Combine(StandInDatabase.RepoRoot, "tests", "Chain.Tests", "Shop.sql")))
            {
                // These are static fields, so the values stay set for the rest of the process.
                DbHelperSQL.connectionString = db.ConnectionString;
                DataAccess.path = "MELSALIN.SQLServerDAL";

                MELSALIN.BLL.Shop shops = new MELSALIN.BLL.Shop();
                shops.Add(new MELSALIN.Model.Shop { ShopID = "S01", ShopName = "总店", WhetherHead = true, MasterMan = "", LinkMan = "", Phone = "", Address = "", Remark = "", Inf2 = "", Inf3 = "" });
                foreach (MELSALIN.Model.Shop shop in shops.GetAllList())
                    Console.WriteLine(shop.ShopID + " " + shop.ShopName + (shop.WhetherHead ? " (总店)" : ""));
            }
        }
    }
}
