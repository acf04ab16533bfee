/*
 * Tests DbHelperSQL against the shared TypeRow table: a parameterised insert and select round trip
 * for each column type, and ExecuteSqlTran committing all statements or none. Insert builds one
 * SQLTranText per row and RowExists asks Exists with a count(1) query. The tests share one table,
 * so each uses its own IDs (1, 10 to 11, 20 to 22) and none clashes with another.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using MELSALIN.DBUtility;
using Xunit;

namespace Database.Tests
{
    [Collection("db")]
    public class DbHelperSQLTests
    {
        /// <summary>
        /// Taking the fixture makes xUnit start the database before this class runs; nothing else
        /// is needed from it.
        /// </summary>
        public DbHelperSQLTests(DbFixture fixture)
        {
        }

        [Fact]
        public void EachTypeOfTheSchemaReadsBackAsDeclared()
        {
            // Mixing zero and 255 bytes checks that the image column keeps every byte value.
            byte[] logo = { 0x89, 0x50, 0x4E, 0x47, 0, 255 };
            DateTime made = new DateTime(2024, 3, 5, 14, 30, 15);
            DbHelperSQL.ExecuteSql("insert into TypeRow(ID,Price,Made,Used,Logo,Name) values (@ID,@Price,@Made,@Used,@Logo,@Name)",
                new SqlParameter("@ID", SqlDbType.Int) { Value = 1 },
                new SqlParameter("@Price", SqlDbType.Money, 8) { Value = 1234.5678m },
                new SqlParameter("@Made", SqlDbType.DateTime) { Value = made },
                new SqlParameter("@Used", SqlDbType.Bit) { Value = true },
                new SqlParameter("@Logo", SqlDbType.Image) { Value = logo },
                new SqlParameter("@Name", SqlDbType.VarChar, 50) { Value = "钢管 Φ20" });

            DataRow row = DbHelperSQL.Query("select * from TypeRow where ID=@ID",
                new SqlParameter("@ID", SqlDbType.Int) { Value = 1 }).Tables[0].Rows[0];

            // 1234.5678 has four decimal places, the scale a money column keeps, so it reads back
            // unchanged.
            Assert.Equal(1234.5678m, (decimal)row["Price"]);
            Assert.Equal(made, (DateTime)row["Made"]);
            Assert.True((bool)row["Used"]);
            Assert.Equal(logo, (byte[])row["Logo"]);
            Assert.Equal("钢管 Φ20", (string)row["Name"]);
            Assert.Equal(1, (int)row["ID"]);
        }

        private static DbHelperSQL.SQLTranText Insert(int id)
        {
            return new DbHelperSQL.SQLTranText("insert into TypeRow(ID,Name) values (@ID,@Name)",
                new[] { new SqlParameter("@ID", SqlDbType.Int) { Value = id }, new SqlParameter("@Name", SqlDbType.VarChar, 50) { Value = "行" + id } });
        }

        private static bool RowExists(int id)
        {
            return DbHelperSQL.Exists("select count(1) from TypeRow where ID=@ID", new SqlParameter("@ID", SqlDbType.Int) { Value = id });
        }

        [Fact]
        public void ExecuteSqlTranCommitsAllStatements()
        {
            // Both inserts succeed, so the call returns true and both rows stay, while 22 was
            // never inserted.
            Assert.True(DbHelperSQL.ExecuteSqlTran(new List<DbHelperSQL.SQLTranText> { Insert(20), Insert(21) }));

            Assert.True(RowExists(20));
            Assert.True(RowExists(21));
            Assert.False(RowExists(22));
        }

        [Fact]
        public void ExecuteSqlTranRollsBackAllStatementsWhenOneFails()
        {
            // the third statement repeats the primary key of the first
            SqlException e = Assert.Throws<SqlException>(() =>
                DbHelperSQL.ExecuteSqlTran(new List<DbHelperSQL.SQLTranText> { Insert(10), Insert(11), Insert(10) }));

            Assert.Contains("TypeRow", e.Message);
            Assert.False(RowExists(10));
            Assert.False(RowExists(11));
        }
    }
}
