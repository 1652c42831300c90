// Stands in for the Entity Framework 6 provider of SQL Server Compact, registered for the
// invariant name "System.Data.SqlServerCe.4.0" in entityFramework/providers. SQL is made by
// System.Data.SQLite.EF6; its commands run as SqlCeCommands on the SqlCeConnection.
using System.Data.Common;
using System.Data.Entity.Core.Common;
using System.Data.Entity.Core.Common.CommandTrees;
using System.Data.SQLite;
using System.Reflection;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeProviderServices : DbProviderServices
    {
        public static readonly SqlCeProviderServices Instance = new SqlCeProviderServices();

        // The SQLite provider services class is internal; its factory class can't be used here.
        private static readonly DbProviderServices SQLite = (DbProviderServices)Type.GetType("System.Data.SQLite.EF6.SQLiteProviderServices, System.Data.SQLite.EF6", true)
            .GetField("Instance", BindingFlags.Static | BindingFlags.Public | BindingFlags.NonPublic).GetValue(null);

        protected override DbCommandDefinition CreateDbCommandDefinition(DbProviderManifest providerManifest, DbCommandTree commandTree)
        {
            return new SqlCeCommandDefinition(SQLite.CreateCommandDefinition(providerManifest, commandTree));
        }

        protected override string GetDbProviderManifestToken(DbConnection connection)
        {
            return SQLite.GetProviderManifestToken(((SqlCeConnection)connection).Inner);
        }

        protected override DbProviderManifest GetDbProviderManifest(string manifestToken)
        {
            return SQLite.GetProviderManifest(manifestToken);
        }

        private sealed class SqlCeCommandDefinition : DbCommandDefinition
        {
            private readonly DbCommandDefinition inner;

            public SqlCeCommandDefinition(DbCommandDefinition Inner)
            {
                inner = Inner;
            }

            public override DbCommand CreateCommand()
            {
                return new SqlCeCommand((SQLiteCommand)inner.CreateCommand());
            }
        }
    }
}
