using System;
using TestSupport;
using Xunit;

namespace MELSALIN.Tests
{
    /// <summary>One stand-in database with the YSYF schema for this assembly (DbHelperSQL.connectionString is static).</summary>
    public sealed class DbFixture : IDisposable
    {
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
}
