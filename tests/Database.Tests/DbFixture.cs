/*
 * Starts one StandInDatabase for Database.Tests with a single table, TypeRow, whose columns cover
 * money, datetime, bit, image and varchar, and shares it through the "db" collection.
 */
using System;
using System.IO;
using TestSupport;
using Xunit;

namespace Database.Tests
{
    /// <summary>One stand-in database for the tests of this assembly (DbHelperSQL.connectionString is static).</summary>
    public sealed class DbFixture : IDisposable
    {
        public readonly StandInDatabase Db;

        public DbFixture()
        {
            // A GUID in the file name keeps concurrent runs from writing the same schema file.
            string schema = Path.Combine(Path.GetTempPath(), "dbtests-" + Guid.NewGuid().ToString("N") + ".sql");
            File.WriteAllText(schema,
                "CREATE TABLE [dbo].[TypeRow] ([ID] [int] NOT NULL PRIMARY KEY, [Price] [money] NULL, [Made] [datetime] NULL,\n" +
                " [Used] [bit] NOT NULL DEFAULT 0, [Logo] [image] NULL, [Name] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL)\n" +
                "GO\n");
            Db = StandInDatabase.Start(schema);
            // Start has already read the schema, so the file is no longer needed.
            File.Delete(schema);
        }

        public void Dispose()
        {
            Db.Dispose();
        }
    }

    [CollectionDefinition("db")]
    public class DbCollection : ICollectionFixture<DbFixture>
    {
    }
}
