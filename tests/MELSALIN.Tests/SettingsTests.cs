/*
 * Exercises settings-level behaviour through the business layer against the shared database: daily
 * numbering of purchase slips, refusing to delete a category that goods still use, building a
 * category path, backup and restore, and UpdateDB rebuilding what an older schema lacks. These
 * tests change shared rows and even drop a table. They rely on the "db" collection, whose tests
 * xUnit runs one at a time.
 */
using System;
using System.IO;
using MELSALIN.BLL;
using MELSALIN.DBUtility;
using Xunit;

namespace MELSALIN.Tests
{
    [Collection("db")]
    public class SettingsTests
    {
        public SettingsTests(DbFixture fixture)
        {
        }

        [Fact]
        public void PurchaseNumbersRestartEachDayAndCountUp()
        {
            Parameter bll = new Parameter();
            Model.Parameter model = bll.GetModel();
            // A number left from an earlier day, so the next one should restart at 001 for today
            // rather than follow on from 005.
            model.WareInMaxID = "CK20000101005";
            bll.Update(model);
            string today = DateTime.Now.ToString("yyyyMMdd");

            string first = bll.GetMaxId("WareInMaxID");
            // The test writes the number back itself before asking again, so 002 is one more than
            // the stored 001.
            model.WareInMaxID = first;
            bll.Update(model);

            Assert.Equal("CK" + today + "001", first);
            Assert.Equal("CK" + today + "002", bll.GetMaxId("WareInMaxID"));
        }

        [Fact]
        public void CategoryInUseIsNotDeleted()
        {
            WareCatalog catalogs = new WareCatalog();
            string id = catalogs.GetMaxID();
            catalogs.Add(new Model.WareCatalog { CatalogID = id, CatalogName = "管材", ParentID = "0", ShowOrder = 0 });
            Ware wares = new Ware();
            wares.Add(new Model.Ware { WareID = "GG-" + id, WareName = "钢管", Unit = "根", Material = "Q235", Spec = "Φ20", CatalogID = id, Remark = "" });

            // While a ware still points at the category, Delete returns false and the row stays.
            Assert.False(catalogs.Delete(id));
            Assert.NotNull(catalogs.GetModel(id));

            wares.Delete("GG-" + id);
            Assert.True(catalogs.Delete(id));
            Assert.Null(catalogs.GetModel(id));
        }

        [Fact]
        public void CatalogPathRunsFromTheTopCategory()
        {
            WareCatalog catalogs = new WareCatalog();
            string parent = catalogs.GetMaxID();
            catalogs.Add(new Model.WareCatalog { CatalogID = parent, CatalogName = "食品", ParentID = "0" });
            // This is asked for only after the parent is saved, so the child gets a different id.
            string child = catalogs.GetMaxID();
            catalogs.Add(new Model.WareCatalog { CatalogID = child, CatalogName = "饮料", ParentID = parent });

            // Names run from the top category (ParentID "0") down to the child, joined by "/".
            Assert.Equal("食品/饮料", catalogs.GetCatalogPath(child));
        }

        [Fact]
        public void BackupThenRestoreBringsBackADeletedRow()
        {
            PayType payTypes = new PayType();
            string id = payTypes.GetMaxId();
            payTypes.Add(new Model.PayType { ID = id, PayTypeName = "现金" });
            string file = Path.Combine(Path.GetTempPath(), "ysyf-" + id + ".bak");
            DataBase db = new DataBase();

            Assert.True(db.BackUpLocal(file));
            // The row exists only in the backup file now, so finding it again afterwards proves
            // the restore.
            payTypes.Delete(id);
            Assert.False(payTypes.Exists(id));
            Assert.True(db.RestoreLocal(file));

            Assert.Equal("现金", payTypes.GetModel(id).PayTypeName);
            File.Delete(file);
        }

        [Fact]
        public void UpdateDBBringsBackWhatAnOlderDatabaseLacks()
        {
            // These two statements make the database look older: the table is gone and no version
            // is recorded.
            DbHelperSQL.ExecuteSql("drop table WareInMan");
            DbHelperSQL.ExecuteSql("update Parameter set DBVersion=null");

            UpdateDB.Update();

            Assert.Equal(0, new WareInMan().GetAllList().Tables[0].Rows.Count);
            Assert.Equal(1.00m, new Parameter().GetDBVersion());
        }
    }
}
